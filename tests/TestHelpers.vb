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

    ''' <summary>
    ''' Runs action and hands each modal box it opens to the next handler, which works and closes it;
    ''' a box beyond them is cancelled and fails the count check, and a handler that fails closes its
    ''' box and fails the test. Returns the boxes' titles.
    ''' </summary>
    Function Answer(action As Action, ParamArray handlers() As Action(Of Form)) As List(Of String)
        Dim shown As New List(Of String)
        Dim failure As Exception = Nothing
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        ' Mono keeps a reshown form's old DialogResult, so a box counts as answered until it hides.
        Dim answered As Form = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim box = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f IsNot answered AndAlso Not before.Contains(f))
                                   If box Is Nothing Then Return
                                   answered = box
                                   AddHandler box.VisibleChanged, Sub() If Not box.Visible Then answered = Nothing
                                   shown.Add(box.Text)
                                   If shown.Count > handlers.Length Then
                                       box.DialogResult = DialogResult.Cancel
                                       Return
                                   End If
                                   Try
                                       handlers(shown.Count - 1)(box)
                                   Catch ex As Exception
                                       failure = If(failure, ex)
                                       box.DialogResult = DialogResult.Cancel
                                   End Try
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.True(handlers.Length = shown.Count, String.Join(" / ", shown))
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

    ''' <summary>
    ''' Writes a grey JPEG of the given size with a darker face-like ellipse in it; with exif, as a
    ''' camera would, an EXIF APP1 segment written by hand: DateTimeOriginal 2021:03:04 05:06:07.
    ''' </summary>
    Function MakePhoto(width As Integer, height As Integer, Optional exif As Boolean = False) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "stsuku_" & Guid.NewGuid().ToString("N") & ".jpg")
        Using bmp As New Bitmap(width, height), g = Graphics.FromImage(bmp)
            g.Clear(Color.LightGray)
            g.FillEllipse(Brushes.SaddleBrown, width \ 3, height \ 5, width \ 3, height \ 2)
            g.FillRectangle(Brushes.Black, width \ 3, height \ 10, width \ 3, height \ 10)   ' hair
            bmp.Save(path, Imaging.ImageFormat.Jpeg)
        End Using
        If exif Then
            Dim jpg = IO.File.ReadAllBytes(path)
            ' TIFF header; IFD0 holding the Exif IFD pointer (26); Exif IFD holding tag 0x9003 (ASCII, 20 bytes at 44).
            Dim tiff = New Byte() {&H49, &H49, &H2A, 0, 8, 0, 0, 0, 1, 0, &H69, &H87, 4, 0, 1, 0, 0, 0, 26, 0, 0, 0, 0, 0, 0, 0,
                                   1, 0, 3, &H90, 2, 0, 20, 0, 0, 0, 44, 0, 0, 0, 0, 0, 0, 0}.Concat(Text.Encoding.ASCII.GetBytes("2021:03:04 05:06:07" & ChrW(0)))
            Dim app1 = New Byte() {&HFF, &HE1, 0, CByte(tiff.Count + 8)}.Concat(Text.Encoding.ASCII.GetBytes("Exif" & ChrW(0) & ChrW(0))).Concat(tiff)
            IO.File.WriteAllBytes(path, jpg.Take(2).Concat(app1).Concat(jpg.Skip(2)).ToArray())
        End If
        Return path
    End Function
End Module
