Imports draritro.cmnlib
Imports System.Drawing.Imaging
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private _appTitle As String = "証明写真をつくろう！"
    Private _version As draritro.cmnlib.Version = New draritro.cmnlib.Version("4.0.0 (2026.4.25 Release)", 40000)
    Private _copyright As String = "Copyright (C) 2006 - 2026 Hanako Sato"
    Private RegistInfo As RegistInfo
    Private IsStartUp As Boolean
    Private wc As WebClient
    Dim WithEvents timer As New Timer
    Private _previewVisibled As Boolean
    Private outputFolder As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public ReadOnly Property AppTitle As String
        Get
            Return _appTitle
        End Get
    End Property

    Public ReadOnly Property Version As draritro.cmnlib.Version
        Get
            Return _version
        End Get
    End Property

    Public ReadOnly Property CopyRight As String
        Get
            Return _copyright
        End Get
    End Property

    Private _PrintOffSet As Integer = 1
    Public Property PrintOffSet() As Integer
        Get
            Return _PrintOffSet
        End Get
        Set(value As Integer)
            _PrintOffSet = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True without prompting when printing is disabled, fully licensed or the trial has no
    ''' count limit; otherwise it shows the remaining prints (limit 5 with 2 used shows 3) and
    ''' returns False only on Cancel.
    ''' </summary>
    Function TrialCountUpCheck()
        If Not PrintEnabled() Then Return True
        If Not RegistInfo.PrintCode = CodePrint Then
            If RegistInfo.TrialPrintLimitCount <> 0 Then
                If MsgBox("印刷機能を利用できる回数は、あと " & (RegistInfo.TrialPrintLimitCount - RegistInfo.TrialCount).ToString & "回です。" & vbCrLf & "このまま印刷してもよろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, AppTitle) = vbCancel Then Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Only a count-limited trial increments TrialCount and persists it through SaveRegist.
    ''' </summary>
    Sub TrialCountUp()
        If Not PrintEnabled() Then Exit Sub
        If Not RegistInfo.PrintCode = CodePrint Then
            If RegistInfo.TrialPrintLimitCount <> 0 Then
                RegistInfo.TrialCount += 1
                SaveRegist(RegistInfo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The full code wins first; otherwise the trial key must decode and today must lie inclusively
    ''' between the register and limit dates, and falling through returns False.
    ''' </summary>
    Public Function PrintEnabled() As Boolean
        Dim key As KeyDecoder = New KeyDecoder
        If RegistInfo.PrintCode = CodePrint Then Return True

        If key.DecordKey(RegistInfo.TrialPrintCode) Then
            If Now.Date >= RegistInfo.TrialPrintRegistDate Then
                If Now.Date <= RegistInfo.TrialPrintLimitDate Then
                    ' A limit of 0 means unlimited prints; with limit 3, counts 0 to 2 pass and 3
                    ' fails.
                    If RegistInfo.TrialPrintLimitCount = 0 OrElse RegistInfo.TrialCount < RegistInfo.TrialPrintLimitCount Then
                        Return True
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Display names paired with feature codes, and only CodePrint is compared against
    ''' RegistInfo.PrintCode above.
    ''' </summary>
    Public NamePrint As String = "印刷機能"
    Public CodePrint As String = "U86HB9KSA2"
    Public NameTilt As String = "傾き補正機能"
    Public CodeTilt As String = "G931NTGPJB"
    Public NameMulti As String = "ダブルプリント機能"
    Public CodeMulti As String = "TK783NYHN9"
    Private flgAllTabRemove As Boolean = False

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
End Class
