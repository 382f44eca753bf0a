' Lets the user enter one or more license keys joined by plus signs, and records each recognized
' key in the RegistInfo given to the constructor, which the caller reads back through
' GetRegistInfo. Three fixed codes held by MainForm switch on permanent features directly. Any
' other token goes to a KeyDecoder, and when it decodes with App 0 and an unexpired LimitDate, its
' Opt value picks which trial feature receives the key, a start date, an end date and, for
' printing, a print count. Each token gets its own message box, and the registered-function list
' is refreshed from MainForm on load and after every accept.
Imports System.Text
Imports draritro.cmnlib

Public Class GradeupForm
    ''' <summary>
    ''' Changed only by btnAccept_Click; it holds the value passed to New and is the one
    ''' GetRegistInfo returns.
    ''' </summary>
    Private regInfo As RegistInfo

    Public Sub New(ByVal _registInfo As RegistInfo)
        InitializeComponent()
        regInfo = _registInfo
    End Sub

    ''' <summary>
    ''' Read by the caller after the form closes to pick up the registrations made here, since
    ''' nothing in this form saves them.
    ''' </summary>
    Public ReadOnly Property GetRegistInfo As RegistInfo
        Get
            Return regInfo
        End Get

    End Property

    Private Sub GradeupForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "機能の追加(ライセンスキー登録)"
        tbxCode.Focus()
        ' Shows what is already registered before any key is typed.
        txtRegistedFunctions.Text = MainForm.RegistedFunctions()
    End Sub

    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click
        ' One decoder is reused for every token, and its App, Opt and limit values are read right
        ' after each DecordKey call.
        Dim decoder As New KeyDecoder
        Dim codes() As String
        Dim trytext As String
        Dim sb As StringBuilder

        ' Only a completely empty box is rejected here, so text made only of spaces passes and
        ' becomes a single empty token after trimming.
        If tbxCode.Text = "" Then
            MsgBox("ライセンスキーを入力してください。", MsgBoxStyle.Exclamation, MainForm.AppTitle)
            Return
        End If

        ' Uppercasing the whole input once makes matching ignore case. Splitting on "+" lets
        ' "KEY1+KEY2" register two keys in one click, handled left to right.
        codes = tbxCode.Text.Trim.ToUpper.Split("+"c)

        For Each trytext In codes
            If trytext.ToUpper = MainForm.CodePrint Then
                ' Entering a permanent code that is already stored leaves the record unchanged and
                ' only warns; tilt and multi follow the same pattern.
                If regInfo.PrintCode <> MainForm.CodePrint Then
                    regInfo.PrintCode = MainForm.CodePrint
                    MsgBox("【" & MainForm.NamePrint & "】が追加されました。", MsgBoxStyle.Information, MainForm.AppTitle)
                    tbxCode.Clear()
                Else
                    MsgBox("【" & MainForm.NamePrint & "】は既に追加されています。", MsgBoxStyle.Exclamation, MainForm.AppTitle)
                End If

            ElseIf trytext.ToUpper = MainForm.CodeTilt Then
                If regInfo.TiltCode <> MainForm.CodeTilt Then
                    regInfo.TiltCode = MainForm.CodeTilt
                    MsgBox("【" & MainForm.NameTilt & "】が追加されました。", MsgBoxStyle.Information, MainForm.AppTitle)
                    tbxCode.Clear()
                Else
                    MsgBox("【" & MainForm.NameTilt & "】は既に追加されています。", MsgBoxStyle.Exclamation, MainForm.AppTitle)
                End If


            ElseIf trytext.ToUpper = MainForm.CodeMulti Then
                If regInfo.MultiCode <> MainForm.CodeMulti Then
                    regInfo.MultiCode = MainForm.CodeMulti
                    MsgBox("【" & MainForm.NameMulti & "】が追加されました。", MsgBoxStyle.Information, MainForm.AppTitle)
                    tbxCode.Clear()
                Else
                    MsgBox("【" & MainForm.NameMulti & "】は既に追加されています。", MsgBoxStyle.Exclamation, MainForm.AppTitle)
                End If

            Else
                ' A token here is accepted only when DecordKey returns True, App is 0 and
                ' LimitDate is today or later. Failing any of these drops to the invalid-key
                ' message at the bottom of the loop body.
                If decoder.DecordKey(trytext) Then
                    If decoder.App = 0 Then
                        If decoder.LimitDate >= Now.Date Then
                            Select Case decoder.Opt
                                Case 0 ' 試用版チルト
                                    ' Comparing against the stored trial code turns re-entry of
                                    ' the identical key into a notice only. A different valid key
                                    ' replaces the previous trial and restarts its dates.
                                    If regInfo.TrialTiltCode <> trytext Then
                                        regInfo.TrialTiltCode = trytext
                                        ' 使用開始日設定
                                        regInfo.TrialTiltRegistDate = Now.Date
                                        ' 使用期限日設定
                                        If decoder.LimitDays2 = 0 Then
                                            ' LimitDays2 picks the end date: 0 takes the key's own
                                            ' LimitDate, -1 stores the far-future marker, and any
                                            ' other value counts from today, so 30 gives today
                                            ' plus 30 days.
                                            regInfo.TrialTiltLimitDate = decoder.LimitDate
                                        ElseIf decoder.LimitDays2 = -1 Then
                                            regInfo.TrialTiltLimitDate = New Date(2500, 12, 31)
                                        Else
                                            regInfo.TrialTiltLimitDate = DateAdd(DateInterval.Day, decoder.LimitDays2, Now.Date)
                                        End If

                                        sb = New StringBuilder
                                        sb.Length = 0
                                        sb.Append("【" & MainForm.NameTilt & "】が追加されました。")
                                        ' The far-future marker has year 2500, so this test hides
                                        ' the expiry line for unlimited trials. Year, month and
                                        ' day are appended as plain integers, so single-digit
                                        ' months and days get no leading zero.
                                        If regInfo.TrialTiltLimitDate.Year < 2500 Then
                                            sb.Append(vbCrLf)
                                            sb.Append("　(使用期限：")
                                            sb.Append(regInfo.TrialTiltLimitDate.Year)
                                            sb.Append("/")
                                            sb.Append(regInfo.TrialTiltLimitDate.Month)
                                            sb.Append("/")
                                            sb.Append(regInfo.TrialTiltLimitDate.Day)
                                            sb.Append(")")
                                        End If
                                        MsgBox(sb.ToString, MsgBoxStyle.Information, MainForm.AppTitle)
                                        tbxCode.Clear()
                                    Else
                                        MsgBox("そのライセンスキーは登録済みです。", MsgBoxStyle.Information, MainForm.AppTitle)
                                    End If
                                Case 1 ' 試用版印刷
                                    If regInfo.TrialPrintCode <> trytext Then
                                        ' When printing is already enabled by something other than
                                        ' the permanent print code, this key would overwrite it,
                                        ' so the user must confirm. Cancel skips to the next token
                                        ' and leaves the record untouched.
                                        If regInfo.PrintCode <> MainForm.CodePrint AndAlso MainForm.PrintEnabled Then
                                            If MsgBox("現時点で利用可能な【" & MainForm.NamePrint & "】が既に登録されています。" & vbCrLf &
                                                        "登録されている内容が失われますが、このまま登録してもよろしいですか？",
                                                        MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, MainForm.AppTitle) = MsgBoxResult.Cancel Then
                                                Continue For
                                            End If
                                        End If
                                        ' The code, counter, start date, end date and LimitCount
                                        ' are all written together, so the stored print trial
                                        ' holds values from this key only.
                                        regInfo.TrialPrintCode = trytext
                                        ' 回数制限クリア
                                        regInfo.TrialCount = 0
                                        ' 使用開始日設定
                                        regInfo.TrialPrintRegistDate = Now.Date
                                        ' 使用期限日設定
                                        If decoder.LimitDays2 = 0 Then
                                            regInfo.TrialPrintLimitDate = decoder.LimitDate
                                        ElseIf decoder.LimitDays2 = -1 Then
                                            regInfo.TrialPrintLimitDate = New Date(2500, 12, 31)
                                        Else
                                            regInfo.TrialPrintLimitDate = DateAdd(DateInterval.Day, decoder.LimitDays2, Now.Date)
                                        End If
                                        ' 印刷可能数設定
                                        regInfo.TrialPrintLimitCount = decoder.LimitCount

                                        sb = New StringBuilder
                                        sb.Length = 0
                                        sb.Append("【" & MainForm.NamePrint & "】が追加されました。")
                                        sb.Append(vbCrLf)
                                        sb.Append("　(")
                                        ' The bracket holds an optional date part and an optional
                                        ' count part, where a LimitCount of 0 means no count part.
                                        If regInfo.TrialPrintLimitDate.Year < 2500 Then
                                            sb.Append("使用期限：")
                                            sb.Append(regInfo.TrialPrintLimitDate.Year)
                                            sb.Append("/")
                                            sb.Append(regInfo.TrialPrintLimitDate.Month)
                                            sb.Append("/")
                                            sb.Append(regInfo.TrialPrintLimitDate.Day)
                                            sb.Append("まで")
                                        End If
                                        ' The " / " separator appears only when both the date part
                                        ' and the count part are present.
                                        If regInfo.TrialPrintLimitDate.Year < 2500 AndAlso regInfo.TrialPrintLimitCount <> 0 Then
                                            sb.Append(" / ")
                                        End If
                                        If regInfo.TrialPrintLimitCount <> 0 Then
                                            sb.Append("回数制限：")
                                            sb.Append(regInfo.TrialPrintLimitCount)
                                            sb.Append("回まで印刷可")
                                        End If
                                        sb.Append(")")
                                        MsgBox(sb.ToString, MsgBoxStyle.Information, MainForm.AppTitle)
                                        tbxCode.Clear()
                                    Else
                                        MsgBox("そのライセンスキーは登録済みです。", MsgBoxStyle.Information, MainForm.AppTitle)
                                    End If
                                Case 2 ' 試用版マルチ
                                    If regInfo.TrialMultiCode <> trytext Then
                                        regInfo.TrialMultiCode = trytext
                                        ' 使用開始日設定
                                        regInfo.TrialMultiRegistDate = Now.Date
                                        ' 使用期限日設定
                                        If decoder.LimitDays2 = 0 Then
                                            regInfo.TrialMultiLimitDate = decoder.LimitDate
                                        ElseIf decoder.LimitDays2 = -1 Then
                                            regInfo.TrialMultiLimitDate = New Date(2500, 12, 31)
                                        Else
                                            regInfo.TrialMultiLimitDate = DateAdd(DateInterval.Day, decoder.LimitDays2, Now.Date)
                                        End If

                                        sb = New StringBuilder
                                        sb.Length = 0
                                        sb.Append("【" & MainForm.NameMulti & "】が追加されました。")
                                        If regInfo.TrialMultiLimitDate.Year < 2500 Then
                                            sb.Append(vbCrLf)
                                            sb.Append("　(使用期限：")
                                            sb.Append(regInfo.TrialMultiLimitDate.Year)
                                            sb.Append("/")
                                            sb.Append(regInfo.TrialMultiLimitDate.Month)
                                            sb.Append("/")
                                            sb.Append(regInfo.TrialMultiLimitDate.Day)
                                            sb.Append(")")
                                        End If
                                        MsgBox(sb.ToString, MsgBoxStyle.Information, MainForm.AppTitle)
                                        tbxCode.Clear()
                                    Else
                                        MsgBox("そのライセンスキーは登録済みです。", MsgBoxStyle.Information, MainForm.AppTitle)
                                    End If
                                ' An Opt value outside 0 to 2 is reported here, and the Continue
                                ' For after the Select prevents a second invalid message.
                                Case Else
                                    MsgBox("無効なライセンスキーです。【" & trytext & "】", MsgBoxStyle.Exclamation, MainForm.AppTitle)
                            End Select
                            ' Skips the shared invalid-key message below, which is reached only
                            ' when decoding, the App check or the date check fails.
                            Continue For
                        End If
                    End If
                End If
                ' Shows the rejected token itself in brackets, so with several keys the user can
                ' tell which one failed.
                MsgBox("無効なライセンスキーです。【" & trytext & "】", MsgBoxStyle.Exclamation, MainForm.AppTitle)
            End If
        Next

        ' Refreshing once after the loop makes the list reflect every key added in this click.
        txtRegistedFunctions.Text = MainForm.RegistedFunctions()
        ' The box is cleared whatever the outcome, including rejected keys, so the user retypes
        ' from an empty box.
        tbxCode.Clear()
        tbxCode.Focus()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing does not undo changes to regInfo, so everything applied stays available through
        ' GetRegistInfo.
        Close()
    End Sub
End Class
