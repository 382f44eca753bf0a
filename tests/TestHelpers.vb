Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test runs its forms on one UI thread, because the program's default form instances
''' (MainForm) belong to the thread that made them.
''' </summary>
Friend Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    Sub Run(action As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs action and answers each modal box it opens with the next result, returning the texts
    ''' the boxes showed.
    ''' </summary>
    Function Answer(action As Action, ParamArray results() As DialogResult) As List(Of String)
        Dim shown As New List(Of String)
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim box = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso Not before.Contains(f))
                                   If box Is Nothing OrElse shown.Count >= results.Length Then Return
                                   ' Mono's message box draws its text itself and keeps it in msgbox_text.
                                   Dim message = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                   shown.Add(box.Text & ":" & If(message IsNot Nothing, CStr(message.GetValue(box)), String.Join("|", box.Controls.Cast(Of Control).Select(Function(c) c.Text))))
                                   box.DialogResult = results(shown.Count - 1)
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>Raises a protected On... event method of a control, as Windows Forms does.</summary>
    Sub Raise(target As Control, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    Sub Click(target As Control, method As String, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        Raise(target, method, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ''' <summary>
    ''' Starts the program the way My.Application does (OnCreateMainForm) with a fresh main window
    ''' and shows it; the box about the test host's own arguments is cancelled.
    ''' </summary>
    Function StartMainForm() As MainForm
        Global.draritro.stsuku.My.MyProject.Forms.MainForm = Nothing
        Dim app As New Global.draritro.stsuku.My.MyApplication()
        GetType(Global.draritro.stsuku.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim form = DirectCast(GetType(Global.draritro.stsuku.My.MyApplication).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app), MainForm)
        Answer(Sub() form.Show(), DialogResult.Cancel)
        Application.DoEvents()
        Return form
    End Function

    Function Canvas(form As MainForm) As MainCanvas
        Return DirectCast(form.TabControl.SelectedTab.Controls(0), MainCanvas)
    End Function

    ''' <summary>Writes a grey JPEG of the given size with a darker face-like ellipse in it.</summary>
    Function MakePhoto(width As Integer, height As Integer) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "stsuku_" & Guid.NewGuid().ToString("N") & ".jpg")
        Using bmp As New Bitmap(width, height), g = Graphics.FromImage(bmp)
            g.Clear(Color.LightGray)
            g.FillEllipse(Brushes.SaddleBrown, width \ 3, height \ 5, width \ 3, height \ 2)
            bmp.Save(path, Imaging.ImageFormat.Jpeg)
        End Using
        Return path
    End Function
End Module
