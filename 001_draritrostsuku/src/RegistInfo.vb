''' <summary>
''' Holds registration state as plain properties: print, composite and tilt codes, their
''' trial-period counterparts, and a trial count. Each trial code also has a registration date and a
''' limit date, and the print code alone has a limit count. The class has no logic, so any checking
''' of codes or dates is done by the code that uses it.
''' </summary>
Public Class RegistInfo
	''' <summary>印刷コード</summary>
	Property PrintCode As String
	''' <summary>合成コード</summary>
	Property MultiCode As String
	''' <summary>チルト合成コード</summary>
	Property TiltCode As String
	''' <summary>試用期間印刷コード</summary>
	Property TrialPrintCode As String
	''' <summary>試用期間合成コード</summary>
	Property TrialMultiCode As String
	''' <summary>試用期間チルト合成コード</summary>
	Property TrialTiltCode As String
	''' <summary>試用回数</summary>
	Property TrialCount As Integer
	''' <summary>試用印刷コード登録日</summary>
	Property TrialPrintRegistDate As Date
	''' <summary>試用印刷コード期限</summary>
	Property TrialPrintLimitDate As Date
	''' <summary>試用印刷コード数</summary>
	Property TrialPrintLimitCount As Integer
	''' <summary>試用合成コード登録日</summary>
	Property TrialMultiRegistDate As Date
	''' <summary>試用合成コード期限</summary>
	Property TrialMultiLimitDate As Date
	''' <summary>試用チルトコード登録日</summary>
	Property TrialTiltRegistDate As Date
	''' <summary>試用チルトコード期限</summary>
	Property TrialTiltLimitDate As Date
End Class
