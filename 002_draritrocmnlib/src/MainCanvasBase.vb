''' <summary>
''' Shows a picture scaled down in the pbxMain picture box and lets the user lay a crop box over it
''' whose width-to-height ratio follows the PhotoRatio of the settings, then cuts the boxed part
''' from the full-size picture for a preview. The full picture stays in _inputBitmap, while the box
''' corners sPoint and ePoint and all mouse positions are display pixels, which become picture
''' pixels when divided by _scale. A mouse press picks a drag mode in cond from where it lands, and
''' each move passes the drag offset through GetNewPoints to get a ratio-locked box, drawn with its
''' preview. Edits push UndoData snapshots onto a ten-entry undo stack that Undo and Redo move
''' between, and loading a picture or calling PhotoSizeChange empties both stacks. Settings is read
''' by box fitting as soon as a picture loads, and PreviewPictureBox by every preview, so both are
''' set before use.
''' </summary>
Public Class MainCanvasBase

    ''' <summary>
    ''' Set by SetImage only after the file has been opened, so a path that cannot be opened leaves
    ''' the previous name in place.
    ''' </summary>
    Protected _inputFileName As String
    ''' <summary>
    ''' The full-size working picture. Rotation, tilt correction, Undo, Redo and SetImage replace or
    ''' change it, and a failed load sets it to Nothing.
    ''' </summary>
    Protected _inputBitmap As Bitmap
    ''' <summary>
    ''' Copy of the picture drawn at _scale. SetImage and RefreshImage rebuild it, creating the new
    ''' one before disposing the old one.
    ''' </summary>
    Protected _inputMiniBitmap As Bitmap
    ''' <summary>
    ''' Display pixels per picture pixel. At 0.33 a 1200×900 picture is shown as 396×297, and a box
    ''' corner at display X 66 maps to picture X 200.
    ''' </summary>
    Protected _scale As Decimal = 0.33D
    ''' <summary>
    ''' Mouse position at the press and the latest position during a drag; GetNewPoints applies
    ''' their difference as the drag offset.
    ''' </summary>
    Protected sPos As Point
    Protected ePos As Point
    ''' <summary>
    ''' Location of the latest press while an automatic or tilt mode waits for a click.
    ''' </summary>
    Protected tmpPoint As Point
    ''' <summary>
    ''' xCenter and yHead are display pixels and are rescaled together with the box by the
    ''' ImageScale setter.
    ''' </summary>
    Protected xCenter As Integer
    Protected yHead As Integer
    Protected yChin As Integer
    ''' <summary>
    ''' First point picked in the tilt modes; MouseMove marks it with a cross and draws a dashed
    ''' line from it to the pointer.
    ''' </summary>
    Protected pFirst As Point
    Protected pSecond As Point
    ''' <summary>
    ''' Top-left and bottom-right corners of the crop box in pbxMain coordinates, the state that
    ''' Undo, Redo, the arrow keys and the preview all work from.
    ''' </summary>
    Protected sPoint As Point
    Protected ePoint As Point
    ''' <summary>
    ''' Copy of the box taken when an automatic or tilt mode starts.
    ''' </summary>
    Protected _sPoint As Point
    Protected _ePoint As Point
    ''' <summary>
    ''' Switched by SwitchCenterLines. During a left drag _drawHCenter draws a vertical line through
    ''' the box center and _drawVCenter a horizontal one.
    ''' </summary>
    Protected _drawHCenter As Boolean
    Protected _drawVCenter As Boolean
    ''' <summary>
    ''' Current mode. MouseDown sets it from where a press lands, and MouseMove and GetNewPoints
    ''' branch on it.
    ''' </summary>
    Protected cond As DragCondition = DragCondition.None
    ''' <summary>
    ''' Which click an automatic or tilt mode is waiting for: Center, Head or Chin, or First then
    ''' Second.
    ''' </summary>
    Protected clickCond As ClickCondition = ClickCondition.None
    ''' <summary>
    ''' Its PhotoRatio is used as box width divided by box height by GetNewPoints, CreatePreview and
    ''' the minimum-size rules.
    ''' </summary>
    Protected _settings As SettingsBase

    ''' <summary>
    ''' Carries text for a status display: the prompt of each automatic or tilt mode and the action
    ''' name after Undo or Redo.
    ''' </summary>
    Public Event StatusMessage(str As String)
    ''' <summary>
    ''' When set, CreatePreviewImage clips the cutout to the ellipse inscribed in the box, and the
    ''' drag overlay draws that ellipse too.
    ''' </summary>
    Public ellipseClip As Boolean
    ''' <summary>
    ''' When set, CreatePreviewImage fades the border of the cutout into InitialColor.
    ''' </summary>
    Public smoothingClip As Boolean
    ''' <summary>
    ''' FocusScales of the fading brush: at 0.9 the inner 90% of the path keeps the transparent
    ''' center color, and the fade to InitialColor fills the outer band.
    ''' </summary>
    Public smoothingFocusScale As Single = 0.9
    ''' <summary>
    ''' Background of each cutout, left showing outside an ellipse clip, and the color the smoothing
    ''' fades toward.
    ''' </summary>
    Public InitialColor As System.Drawing.Color = System.Drawing.Color.White

    ''' <summary>
    ''' Steps run in order: open the file, load the picture, fit the scale, keep the metadata, swap
    ''' in a 32-bit copy, match the screen DPI, build the scaled copy, size pbxMain, re-lay the box
    ''' and empty the history, then raise ImageSetted. Any exception clears _inputBitmap and is
    ''' rethrown, and the Finally closes the stream either way.
    ''' </summary>
    Public Overridable Sub SetImage(Filename As String)

        Dim fs As System.IO.FileStream = Nothing
        Try

            ' Opening first makes a missing or unreadable file throw before _inputFileName
            ' changes; the Catch still clears _inputBitmap.
            fs = New System.IO.FileStream(Filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            _inputFileName = Filename
            ' libgdiplus reads the EXIF items only when it opens the file by name, so the picture is read
            ' from the stream's full path.
            _inputBitmap = New Bitmap(fs.Name)

            ' With AutoSizing on, this can change _scale through ImageScale, and the scaled copy
            ' and pbxMain size below are computed with the new value.
            Call Me.AdjustSize()

            ' The metadata is taken from the picture as read from the file, before the copy
            ' replaces it, and is offered to callers through PropertyItems.
            If Not IsNothing(_inputBitmap.PropertyItems) Then
                _propertyItems = _inputBitmap.PropertyItems
            Else
                _propertyItems = Nothing
            End If
            ' libgdiplus crashes turning a 24-bit picture (any JPEG) once it has been drawn, so the
            ' picture is kept as a 32-bit copy, and the file is let go.
            Using org As Bitmap = _inputBitmap
                _inputBitmap = New Bitmap(org)
            End Using

            Using gScreen As Graphics = Graphics.FromHwnd(Me.Handle)
                ' Gives the picture the DPI of the screen; Me.Handle means the control's window
                ' exists or is created here.
                _inputBitmap.SetResolution(gScreen.DpiX, gScreen.DpiY)
            End Using

            ' The old scaled copy is disposed only after the new one exists, so _inputMiniBitmap
            ' never refers to a disposed bitmap.
            Dim old As Bitmap = _inputMiniBitmap
            ' Convert.ToInt32 rounds, so a 1001-pixel width at 0.33 gives CInt(330.33) = 330.
            _inputMiniBitmap = New Bitmap(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
            If Not IsNothing(old) Then old.Dispose()
            Dim g As Graphics = Graphics.FromImage(_inputMiniBitmap)
            g.InterpolationMode = Drawing2D.InterpolationMode.High
            g.DrawImage(_inputBitmap, 0, 0, Convert.ToSingle(_scale * _inputBitmap.Width), Convert.ToSingle(_scale * _inputBitmap.Height))
            g.Dispose()

            ' Resizing pbxMain raises its SizeChanged handler, which resizes this control to match
            ' and rebuilds the scaled copy.
            Me.pbxMain.Size = New Size(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
            ' Re-lays the box for the new picture and empties undo and redo, so an earlier picture
            ' cannot be undone back to.
            Call Me.PhotoSizeChange()

            RaiseEvent ImageSetted()
            ' A freshly loaded picture counts as unsaved.
            Me._saved = False

        Catch ex As Exception
            ' Leaves no picture behind, so ImageFlg reports False after a failed load.
            _inputBitmap = Nothing
            Throw
        Finally
            If Not IsNothing(fs) Then
                fs.Close()
                fs.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Raised at the end of a successful SetImage, after the box is placed.
    ''' </summary>
    Public Event ImageSetted()

    Private IsMovingLimit As Boolean = True
    ''' <summary>
    ''' When True, GetNewPoints keeps box corners inside pbxMain, between 0 and Width − 1 or Height
    ''' − 1.
    ''' </summary>
    Public Property MovingLimit() As Boolean
        Get
            Return Me.IsMovingLimit
        End Get
        Set(ByVal value As Boolean)
            Me.IsMovingLimit = value
        End Set
    End Property

    Private IsAutoSize As Boolean = False
    ''' <summary>
    ''' AdjustSize does nothing unless this is True.
    ''' </summary>
    Public Property AutoSizing() As Boolean
        Get
            Return IsAutoSize
        End Get
        Set(ByVal value As Boolean)
            Me.IsAutoSize = value
        End Set
    End Property

#Region "「元に戻す」用属性"
    ''' <summary>
    ''' ArrayLists of UndoData with the newest entry at the end; InsertUndoStack keeps the undo list
    ''' at ten entries at most.
    ''' </summary>
    Protected undoStack As New ArrayList
    Protected redoStack As New ArrayList

    ''' <summary>
    ''' Raised when a list goes from empty to one entry or back to empty, so buttons bound to
    ''' UndoEnabled and RedoEnabled can refresh.
    ''' </summary>
    Public Event UndoEnableChanged()
    Public Event RedoEnableChanged()

    Public ReadOnly Property UndoEnabled() As Boolean
        Get
            Return undoStack.Count > 0
        End Get
    End Property

    Public ReadOnly Property RedoEnabled() As Boolean
        Get
            Return redoStack.Count > 0
        End Get
    End Property

    ''' <summary>
    ''' Called after the picture size changes: the box is re-fitted first, then both histories are
    ''' emptied because their boxes belong to the old size.
    ''' </summary>
    Public Sub PhotoSizeChange()
        Call Me.SetRegion()
        Me.undoStack.Clear()
        Me.redoStack.Clear()
    End Sub

#End Region

#Region "切り取り範囲の作成"
    ''' <summary>
    ''' Puts a ratio-locked box on the current picture. With no picture it only repaints. cond
    ''' passes through Creating so GetNewPoints re-fits the box, and ends as Created.
    ''' </summary>
    Private Sub SetRegion()
        If Not IsNothing(_inputBitmap) Then

            ' Creating makes GetNewPoints take its box-building branch for the corners seeded
            ' below.
            cond = DragCondition.Creating

            ' Equal corners, both zero before the first box, get a default box from 30% to 70% of
            ' the width and 10% to 60% of the height. For a 400×600 picture that is
            ' (120,60)-(280,360). So does a kept box whose top-left corner lies on or past the last
            ' column or row (a smaller picture loaded into the tab): the clamps below would turn it
            ' backwards, and GetNewPoints ends such a box as a single point.
            If sPoint = ePoint OrElse sPoint.X >= pbxMain.Width - 1 OrElse sPoint.Y >= pbxMain.Height - 1 Then
                sPoint = New Point(CInt(pbxMain.Width * 0.3),
                                   CInt(pbxMain.Height * 0.1))
                ePoint = New Point(CInt(pbxMain.Width * 0.7),
                                   CInt(pbxMain.Height * 0.6))
            End If

            ' Keeps a kept box from starting above or left of the picture box or ending beyond its
            ' right or bottom edge before it is re-fitted.
            If sPoint.X < 0 Then sPoint.X = 0
            If sPoint.Y < 0 Then sPoint.Y = 0
            If ePoint.X > Me.pbxMain.Width Then ePoint.X = Me.pbxMain.Width
            If ePoint.Y > Me.pbxMain.Height Then ePoint.Y = Me.pbxMain.Height

            ' Seeds the drag positions as if the mouse had been dragged from one corner to the
            ' other.
            sPos = sPoint
            ePos = ePoint

            ' sPoint and ePoint are passed ByRef, so the fitted box is written straight back into
            ' them. On a 400×600 box with PhotoRatio 0.8 the default (120,60)-(280,360) gives
            ' 160/300 = 0.53 < 0.8, so ePoint.X becomes 120 + 300 × 0.8 = 360, and the result is
            ' (120,60)-(360,360).
            Call GetNewPoints(sPoint, ePoint)

            ' Raised every time the box is re-laid, including after rotations.
            RaiseEvent RegionCreated()

            cond = DragCondition.Created
        End If

        Me.pbxMain.Invalidate()

    End Sub

    ''' <summary>
    ''' Snapshot for undo or redo: action name, picture reference, box corners, both modes, and the
    ''' rotation to reverse. Its properties are read-only, so the ImageScale setter rebuilds entries
    ''' instead of editing them.
    ''' </summary>
    Protected Class UndoData
        Protected _str As String
        Protected _bmp As Bitmap
        Protected _sPoint As Point
        Protected _ePoint As Point
        Protected _cond As DragCondition
        Protected _clickCond As ClickCondition
        Protected _rotate As RotateFlipType

        ''' <summary>
        ''' bmp is Nothing for entries that keep only box state, and rotate defaults to none.
        ''' </summary>
        Public Sub New(str As String, bmp As Bitmap, sPoint As Point, ePoint As Point, cond As DragCondition, clickCond As ClickCondition, Optional rotate As RotateFlipType = RotateFlipType.RotateNoneFlipNone)
            _str = str
            _bmp = bmp
            _sPoint = sPoint
            _ePoint = ePoint
            _cond = cond
            _clickCond = clickCond
            _rotate = rotate
        End Sub

        Public ReadOnly Property str() As String
            Get
                Return _str
            End Get
        End Property

        Public ReadOnly Property bmp() As Bitmap
            Get
                Return _bmp
            End Get
        End Property

        Public ReadOnly Property sPoint() As Point
            Get
                Return _sPoint
            End Get
        End Property

        Public ReadOnly Property ePoint() As Point
            Get
                Return _ePoint
            End Get
        End Property

        Public ReadOnly Property cond() As DragCondition
            Get
                Return _cond
            End Get
        End Property

        Public ReadOnly Property clickCond() As ClickCondition
            Get
                Return _clickCond
            End Get
        End Property

        Public ReadOnly Property rotate() As RotateFlipType
            Get
                Return _rotate
            End Get
        End Property
    End Class

    ''' <summary>
    ''' bmpbackup stores the current _inputBitmap object itself. TiltImage and SetImage(image) then
    ''' put a new bitmap in its place, while the rotations turn the same object and record rotate so
    ''' that Undo can turn it back.
    ''' </summary>
    Protected Sub InsertUndoStack(str As String, bmpbackup As Boolean, Optional rotate As RotateFlipType = System.Drawing.RotateFlipType.RotateNoneFlipNone)
        Dim undoData As UndoData

        If bmpbackup Then
            undoData = New UndoData(str, _inputBitmap, sPoint, ePoint, cond, clickCond, rotate)
        Else
            undoData = New UndoData(str, Nothing, sPoint, ePoint, cond, clickCond, rotate)
        End If

        ' Once ten entries are kept, the oldest (index 0) is dropped before the new one is added,
        ' so an eleventh action forgets the first.
        If undoStack.Count < 10 Then
            undoStack.Add(undoData)
        Else
            undoStack.RemoveAt(0)
            undoStack.Add(undoData)
        End If

        ' Raised only on the change from empty to one entry.
        If undoStack.Count = 1 Then
            RaiseEvent UndoEnableChanged()
        End If

        ' A new action discards the redo history and raises RedoEnableChanged.
        Me.RedoClear()
    End Sub

    ''' <summary>
    ''' Moves the newest undo entry onto the redo list, first capturing the current picture, box and
    ''' modes so Redo can return to them, then restores the entry's state. With an empty list it
    ''' only raises the change events and re-lays or reports the box.
    ''' </summary>
    Public Sub Undo()
        If undoStack.Count > 0 Then

            Dim undoData As UndoData = undoStack(undoStack.Count - 1)
            ' Only the two quarter turns are reversed; any other stored value leaves rotate at
            ' RotateNoneFlipNone, so nothing is turned. After RotateRight the entry holds
            ' Rotate90, Undo applies Rotate270, and the redo entry keeps Rotate270, which Redo
            ' turns back into Rotate90.
            Dim rotate As RotateFlipType
            If undoData.rotate = Drawing.RotateFlipType.Rotate90FlipNone Then
                rotate = Drawing.RotateFlipType.Rotate270FlipNone
            ElseIf undoData.rotate = Drawing.RotateFlipType.Rotate270FlipNone Then
                rotate = Drawing.RotateFlipType.Rotate90FlipNone
            End If

            ' The redo entry holds the picture being replaced, so Redo can bring it back.
            Dim redoData As New UndoData(undoData.str, _inputBitmap, sPoint, ePoint, cond, clickCond, rotate)
            undoStack.RemoveAt(undoStack.Count - 1)
            redoStack.Add(redoData)

            ' Entries without a picture restore only the box and modes.
            If Not IsNothing(undoData.bmp) Then
                _inputBitmap = undoData.bmp
                Me.pbxMain.Size = New Size(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
                pbxMain.Invalidate()
                Me.AdjustSize()
            End If

            sPoint = undoData.sPoint
            ePoint = undoData.ePoint
            cond = undoData.cond
            clickCond = undoData.clickCond
            ' The turn is applied after the entry's picture is back in place; since a rotation
            ' turned that same object, turning it the other way restores its orientation, and
            ' pbxMain is resized for the swapped width and height.
            If rotate <> Drawing.RotateFlipType.RotateNoneFlipNone Then
                _inputBitmap.RotateFlip(rotate)

                Me.pbxMain.Size = New Size(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
                pbxMain.Invalidate()
            End If

            ' Rebuilds the scaled copy from the restored picture and repaints.
            Me.RefreshImage()

            RaiseEvent StatusMessage("「元に戻す」を適用しました。：" & undoData.str)
            pbxMain.Invalidate()
        End If

        If redoStack.Count = 1 Then
            RaiseEvent RedoEnableChanged()
        End If

        If undoStack.Count = 0 Then
            RaiseEvent UndoEnableChanged()
        End If

        ' A restored None mode has no box, so SetRegion lays one; any other mode keeps the
        ' restored corners and only announces them.
        If cond = DragCondition.None Then
            Call Me.SetRegion()
        Else
            RaiseEvent RegionCreated()
        End If
    End Sub

    Public Sub Redo()
        If redoStack.Count > 0 Then

            Dim redoData As UndoData = redoStack(redoStack.Count - 1)
            Dim rotate As RotateFlipType
            If redoData.rotate = Drawing.RotateFlipType.Rotate90FlipNone Then
                rotate = Drawing.RotateFlipType.Rotate270FlipNone
            ElseIf redoData.rotate = Drawing.RotateFlipType.Rotate270FlipNone Then
                rotate = Drawing.RotateFlipType.Rotate90FlipNone
            End If

            ' Mirror of Undo: the current state goes onto the undo list, again with the recorded
            ' turn reversed, so one Undo and Redo pair leaves the picture's orientation as it was.
            Dim undoData As New UndoData(redoData.str, _inputBitmap, sPoint, ePoint, cond, clickCond, rotate)
            redoStack.RemoveAt(redoStack.Count - 1)
            undoStack.Add(undoData)

            If Not IsNothing(redoData.bmp) Then
                _inputBitmap = redoData.bmp

                Me.pbxMain.Size = New Size(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
                pbxMain.Invalidate()
                Me.AdjustSize()
            End If

            sPoint = redoData.sPoint
            ePoint = redoData.ePoint
            cond = redoData.cond
            clickCond = redoData.clickCond
            If rotate <> Drawing.RotateFlipType.RotateNoneFlipNone Then
                _inputBitmap.RotateFlip(rotate)

                Me.pbxMain.Size = New Size(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
                pbxMain.Invalidate()
            End If

            Me.RefreshImage()

            RaiseEvent StatusMessage("「やり直し」を適用しました。：" & redoData.str)
            pbxMain.Invalidate()
        End If

        If undoStack.Count = 1 Then
            RaiseEvent UndoEnableChanged()
        End If

        If redoStack.Count = 0 Then
            RaiseEvent RedoEnableChanged()
        End If

        If cond = DragCondition.None Then
            Call Me.SetRegion()
        Else
            RaiseEvent RegionCreated()
        End If
    End Sub

    ''' <summary>
    ''' Raises RedoEnableChanged even when the list was already empty.
    ''' </summary>
    Public Sub RedoClear()
        redoStack.Clear()
        RaiseEvent RedoEnableChanged()
    End Sub
#End Region

#Region "パブリックプロパティ等"
    ''' <summary>
    ''' 設定をセットする。使用必須
    ''' </summary>
    Public Property Settings() As SettingsBase
        Get
            Return _settings
        End Get
        Set(ByVal value As SettingsBase)
            _settings = value
        End Set
    End Property

    ''' <summary>
    ''' The setter rescales every display-pixel value, the box, xCenter, yHead, the boxes in both
    ''' histories and the size of pbxMain, by value / _scale before storing the new scale. From 0.33
    ''' to 0.5 a corner at (66,33) becomes (100,50).
    ''' </summary>
    Public Property ImageScale() As Decimal
        Get
            Return _scale
        End Get
        Set(value As Decimal)
            ' The Decimal results are rounded to whole pixels when the Point is built, so repeated
            ' rescaling can shift a corner by a pixel.
            Me.sPoint = New Point((Me.sPoint.X / _scale) * value, (Me.sPoint.Y / _scale) * value)
            Me.ePoint = New Point((Me.ePoint.X / _scale) * value, (Me.ePoint.Y / _scale) * value)
            Me.xCenter = CInt((Me.xCenter / _scale) * value)
            Me.yHead = CInt((Me.yHead / _scale) * value)
            ' The boxes kept for undo and redo are display pixels as well.
            For Each stack As ArrayList In {undoStack, redoStack}
                For i As Integer = 0 To stack.Count - 1
                    Dim u As UndoData = CType(stack(i), UndoData)
                    stack(i) = New UndoData(u.str, u.bmp, New Point((u.sPoint.X / _scale) * value, (u.sPoint.Y / _scale) * value), New Point((u.ePoint.X / _scale) * value, (u.ePoint.Y / _scale) * value), u.cond, u.clickCond, u.rotate)
                Next
            Next
            ' Resizing pbxMain runs its SizeChanged handler while _scale still holds the old
            ' value; the RefreshImage after the assignment rebuilds the scaled copy at the new
            ' scale.
            Me.pbxMain.Size = New System.Drawing.Size(CInt(Me.pbxMain.Width * value / Me._scale), CInt(Me.pbxMain.Height * value / Me._scale))

            _scale = value
            Me.RefreshImage()
        End Set
    End Property
    ''' <summary>
    ''' Current mode, read-only to callers.
    ''' </summary>
    ReadOnly Property DragCondition() As DragCondition
        Get
            DragCondition = cond
        End Get
    End Property
    ReadOnly Property DrawHCenter() As Boolean
        Get
            DrawHCenter = _drawHCenter
        End Get
    End Property
    ReadOnly Property DrawVCenter() As Boolean
        Get
            DrawVCenter = _drawVCenter
        End Get
    End Property

    ''' <summary>
    ''' True while a picture is loaded.
    ''' </summary>
    ReadOnly Property ImageFlg() As Boolean
        Get
            If IsNothing(_inputBitmap) Then
                ImageFlg = False
            Else
                ImageFlg = True
            End If
        End Get
    End Property
    ''' <summary>
    ''' True only in Created mode.
    ''' </summary>
    <Obsolete("そのうちなくす")> ReadOnly Property RegionFlg() As Boolean
        Get
            If cond = DragCondition.Created Then
                RegionFlg = True
            Else
                RegionFlg = False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Starts True; SetImage(Filename) sets it to False, and callers set it through SavedFlg.
    ''' </summary>
    Private _saved As Boolean = True
    Public Property SavedFlg() As Boolean
        Get
            Return _saved
        End Get
        Set(ByVal value As Boolean)
            _saved = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the working bitmap itself, not a copy.
    ''' </summary>
    ReadOnly Property Image() As Bitmap
        Get
            Image = _inputBitmap
        End Get
    End Property

    ''' <summary>
    ''' Metadata items of the loaded file, or Nothing when the file carried none.
    ''' </summary>
    Private _propertyItems As System.Drawing.Imaging.PropertyItem()
    Property PropertyItems() As System.Drawing.Imaging.PropertyItem()
        Get
            Return _propertyItems
        End Get
        Set(value As System.Drawing.Imaging.PropertyItem())
            _propertyItems = value
        End Set
    End Property

    Property InputFileName() As String
        Get
            Return _inputFileName
        End Get
        Set(value As String)
            _inputFileName = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Imageを強制的にセット。UndoStackに積まれる
    ''' </summary>
    Public Sub SetImage(image As Bitmap, undotext As String)
        Call Me.InsertUndoStack(undotext, True)
        _inputBitmap = image
        Me.RefreshImage()
        Me.pbxMain.Invalidate()
    End Sub

    ''' <summary>
    ''' CreatePreview reads its Width and Height without a check, so a preview is drawn only when
    ''' this has been set.
    ''' </summary>
    Private _previewPictureBox As PictureBox
    Property PreviewPictureBox() As System.Windows.Forms.PictureBox
        Get
            Return _previewPictureBox
        End Get
        Set(ByVal value As System.Windows.Forms.PictureBox)
            _previewPictureBox = value
        End Set
    End Property

    ''' <summary>
    ''' Pixel tolerance for grabbing a corner or edge. At 5, a press within 5 pixels of the
    ''' top-right corner on both axes grabs that corner.
    ''' </summary>
    Private _dragAreaWidth As Integer = 5
    Public Property DragAreaWidth() As Integer
        Get
            Return _dragAreaWidth
        End Get
        Set(value As Integer)
            _dragAreaWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Pen width of the dashed box drawn during a drag.
    ''' </summary>
    Private _dragLineWidth As Integer = 2
    Public Property DragLineWidth() As Integer
        Get
            Return _dragLineWidth
        End Get
        Set(value As Integer)
            _dragLineWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Picks the smaller of the width and height ratios so the whole picture fits the control. A
    ''' 600×400 control and a 1200×1200 picture give 0.5 and 0.333, so the scale becomes 0.333.
    ''' </summary>
    Public Sub AdjustSize()
        If Me.IsAutoSize AndAlso Not IsNothing(_inputBitmap) Then
            If Me.Width / _inputBitmap.Width < Me.Height / _inputBitmap.Height Then
                Me.ImageScale = Me.Width / _inputBitmap.Width
            Else
                Me.ImageScale = Me.Height / _inputBitmap.Height
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets both center-line switches at once and repaints.
    ''' </summary>
    Public Sub SwitchCenterLines(HCenter As Boolean, VCenter As Boolean)
        _drawHCenter = HCenter
        _drawVCenter = VCenter
        pbxMain.Invalidate()
    End Sub

#Region "画像の回転"
    ''' <summary>
    ''' The picture is stored with Rotate90 before it is turned in place, so Undo can turn it back.
    ''' Swapping the picture box's width and height fits the turned picture at the same scale, and
    ''' SetRegion re-fits the kept box or lays the default one.
    ''' </summary>
    Public Sub RotateRight()
        Call Me.InsertUndoStack("画像の右回転", True, RotateFlipType.Rotate90FlipNone)
        _inputBitmap.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
        Me.pbxMain.Size = New Size(Me.pbxMain.Size.Height, Me.pbxMain.Size.Width)
        Call Me.AdjustSize()
        Call Me.SetRegion()
        Me.pbxMain.Invalidate()
    End Sub

    ''' <summary>
    ''' Same as RotateRight with a Rotate270 turn, which Undo reverses with Rotate90.
    ''' </summary>
    Public Sub RotateLeft()
        Call Me.InsertUndoStack("画像の左回転", True, RotateFlipType.Rotate270FlipNone)
        _inputBitmap.RotateFlip(System.Drawing.RotateFlipType.Rotate270FlipNone)
        Me.pbxMain.Size = New Size(Me.pbxMain.Size.Height, Me.pbxMain.Size.Width)
        Call Me.AdjustSize()
        Call Me.SetRegion()
        Me.pbxMain.Invalidate()
    End Sub
#End Region

#Region "模様の検出（自動検出）"
    ''' <summary>
    ''' Pushes the box state without a picture, switches to the automatic mode and waits for the
    ''' face-center click; the guides are drawn by MouseMove from clickCond.
    ''' </summary>
    Public Sub AutoPassport()
        RaiseEvent StatusMessage("[パスポートトリミング] 顔の中心を決定してください。")
        ' The box before the clicks, which a refused result is undone to.
        Call Me.InsertUndoStack("パスポートトリミング", False)
        cond = DragCondition.AutoPassport
        clickCond = ClickCondition.Center
        _sPoint = sPoint
        _ePoint = ePoint
        Me.pbxMain.Invalidate()
    End Sub

    ''' <summary>
    ''' Same entry step as AutoPassport, for the AutoOriginal mode.
    ''' </summary>
    Public Sub AutoOriginal()
        RaiseEvent StatusMessage("[オートトリミング] 顔の中心を決定してください。")
        ' The box before the clicks, which a refused result is undone to.
        Call Me.InsertUndoStack("オートトリミング", False)
        cond = DragCondition.AutoOriginal
        clickCond = ClickCondition.Center
        _sPoint = sPoint
        _ePoint = ePoint
        Me.pbxMain.Invalidate()
    End Sub
#End Region

#Region "模様の検出（顔の傾き補正）"
    ''' <summary>
    ''' No undo entry is pushed here; TiltImage pushes one when the correction is made.
    ''' </summary>
    Public Sub TiltModify()
        RaiseEvent StatusMessage("[傾き補正(水平)] 始点を決定してください。")
        cond = DragCondition.TiltModify
        clickCond = ClickCondition.First
        _sPoint = sPoint
        _ePoint = ePoint
        Me.pbxMain.Invalidate()
    End Sub
    ''' <summary>
    ''' Vertical counterpart of TiltModify, waiting for the first of two points.
    ''' </summary>
    Public Sub TiltModifyV()
        RaiseEvent StatusMessage("[傾き補正(垂直)] 始点を決定してください。")
        cond = DragCondition.TiltModifyV
        clickCond = ClickCondition.First
        _sPoint = sPoint
        _ePoint = ePoint
        Me.pbxMain.Invalidate()
    End Sub
    ''' <summary>
    ''' Turns the picture so that the line through two points becomes level. Only the ratio of the
    ''' point differences counts, so display pixels give the same angle as picture pixels.
    ''' </summary>
    Protected Sub TiltImage(pFirst As Point, pSecond As Point)
        ' For (100,100) to (200,110), Atan(10/100) = 0.0997 rad, and the negation gives −5.71°, a
        ' counterclockwise turn on screen that lifts the lower right end. Equal X values divide by
        ' zero, giving an infinite ratio and a quarter turn.
        Dim angle As Single = -Math.Atan((pSecond.Y - pFirst.Y) / (pSecond.X - pFirst.X))
        Dim angleDegree As Single = angle * (180 / Math.PI)

        ' The new canvas holds the whole turned picture: W·|cos| + H·|sin| by W·|sin| + H·|cos|. A
        ' 1000×800 picture turned by 5.71° needs 1075×896.
        Dim bmp As New Bitmap(CInt(Math.Abs(_inputBitmap.Width * Math.Cos(angle)) + Math.Abs(_inputBitmap.Height * Math.Sin(angle))), CInt(Math.Abs(_inputBitmap.Width * Math.Sin(angle)) + Math.Abs(_inputBitmap.Height * Math.Cos(angle))))
        Dim g = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        ' Pushed after the canvas exists but before _inputBitmap is replaced, so the entry holds
        ' the untilted picture, which the code below does not change.
        Call Me.InsertUndoStack("顔の傾き補正(水平)", True)

        Dim rotateCenter As New Point(bmp.Width / 2, bmp.Height / 2)
        ' First centers the original on the larger canvas, then, with Append, moves the canvas
        ' center to the origin, turns, and moves it back, so the picture turns about the canvas
        ' center.
        g.TranslateTransform((bmp.Width - _inputBitmap.Width) / 2, (bmp.Height - _inputBitmap.Height) / 2)
        g.TranslateTransform(0 - rotateCenter.X, 0 - rotateCenter.Y, Drawing2D.MatrixOrder.Append)
        g.RotateTransform(angleDegree, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(rotateCenter.X, rotateCenter.Y, Drawing2D.MatrixOrder.Append)
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear

        ' Drawn at the origin; the transform set above does all of the placing.
        g.DrawImageUnscaled(_inputBitmap, 0, 0)

        ' A copy becomes the picture, so bmp and its Graphics can be disposed at the end.
        _inputBitmap = New Bitmap(bmp)

        ' pbxMain grows with the canvas; the box keeps its display coordinates.
        Me.pbxMain.Size = New Size(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
        pbxMain.Invalidate()

        Call AdjustSize()

        g.Dispose()
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Turns the picture so that the line through two points becomes upright.
    ''' </summary>
    Protected Sub TiltImageV(pFirst As Point, pSecond As Point)
        ' Uses dx/dy: for (100,100) to (110,200) Atan(0.1) gives +5.71°, a clockwise turn on
        ' screen that swings the lower end left and makes the line vertical. Equal Y values give a
        ' quarter turn.
        Dim angle As Single = Math.Atan((pSecond.X - pFirst.X) / (pSecond.Y - pFirst.Y))
        Dim angleDegree As Single = angle * (180 / Math.PI)

        Dim bmp As New Bitmap(CInt(Math.Abs(_inputBitmap.Width * Math.Cos(angle)) + Math.Abs(_inputBitmap.Height * Math.Sin(angle))), CInt(Math.Abs(_inputBitmap.Width * Math.Sin(angle)) + Math.Abs(_inputBitmap.Height * Math.Cos(angle))))
        Dim g = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        Call Me.InsertUndoStack("顔の傾き補正(垂直)", True)

        Dim rotateCenter As New Point(bmp.Width / 2, bmp.Height / 2)
        g.TranslateTransform((bmp.Width - _inputBitmap.Width) / 2, (bmp.Height - _inputBitmap.Height) / 2)
        g.TranslateTransform(0 - rotateCenter.X, 0 - rotateCenter.Y, Drawing2D.MatrixOrder.Append)
        g.RotateTransform(angleDegree, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(rotateCenter.X, rotateCenter.Y, Drawing2D.MatrixOrder.Append)
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear

        g.DrawImageUnscaled(_inputBitmap, 0, 0)

        _inputBitmap = New Bitmap(bmp)

        Me.pbxMain.Size = New Size(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
        pbxMain.Invalidate()

        Call AdjustSize()

        g.Dispose()
        bmp.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Disposes and clears only the full picture; the scaled copy and the history entries are left
    ''' as they are.
    ''' </summary>
    Public Sub ImageRelease()
        If Not IsNothing(_inputBitmap) Then
            _inputBitmap.Dispose()
            _inputBitmap = Nothing
        End If
    End Sub

#Region "マウスイベント"
    ''' <summary>
    ''' Focus is taken so the arrow keys reach KeyUp. In the automatic and tilt modes a left press
    ''' only records where it landed; in None with a picture it starts a new box at the press.
    ''' Otherwise the tests run in a fixed order: NE, SW, NW and SE corners, then the west, east,
    ''' north and south edges, then the inner area. A press matching none of them leaves cond
    ''' unchanged.
    ''' </summary>
    Protected Sub pbxMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxMain.MouseDown
        Me.Focus()
        If (e.Button = MouseButtons.Left) Then
            ''ドラッグモード除外
            If ((cond = DragCondition.AutoPassport) Or (cond = DragCondition.AutoOriginal)) Then
                tmpPoint = e.Location
            ElseIf (cond = DragCondition.TiltModify) Then
                tmpPoint = e.Location
            ElseIf (cond = DragCondition.TiltModifyV) Then
                tmpPoint = e.Location
            ElseIf cond = DragCondition.None AndAlso Not IsNothing(_inputBitmap) Then

                ''作成モードへ
                cond = DragCondition.Creating
                sPoint = e.Location
                ePoint = e.Location

            ElseIf (e.X <= ePoint.X + DragAreaWidth) AndAlso (ePoint.X - DragAreaWidth) <= e.X AndAlso (sPoint.Y - DragAreaWidth) <= e.Y AndAlso e.Y <= (sPoint.Y + DragAreaWidth) Then
                ' For a box (100,100)-(300,350) and DragAreaWidth 5, a press at (302,98) lies
                ' within 295..305 and 95..105 and grabs NE. A press at (200,103) misses every
                ' corner and both side edges and grabs north, and one at (200,200) lies inside
                ' 105..295 by 105..345 and starts Moving.
                cond = DragCondition.SizingNE
            ElseIf e.X <= (sPoint.X + DragAreaWidth) AndAlso (sPoint.X - DragAreaWidth) <= e.X AndAlso (ePoint.Y - DragAreaWidth) <= e.Y AndAlso e.Y <= (ePoint.Y + DragAreaWidth) Then
                cond = DragCondition.SizingSW
            ElseIf (e.X <= (sPoint.X + DragAreaWidth)) AndAlso (sPoint.X - DragAreaWidth) <= e.X AndAlso (sPoint.Y - DragAreaWidth) <= e.Y AndAlso e.Y <= (sPoint.Y + DragAreaWidth) Then
                cond = DragCondition.SizingNW
            ElseIf (e.X <= (ePoint.X + DragAreaWidth)) AndAlso (ePoint.X - DragAreaWidth) <= e.X AndAlso (ePoint.Y - DragAreaWidth) <= e.Y AndAlso e.Y <= (ePoint.Y + DragAreaWidth) Then
                cond = DragCondition.SizingSE
            ElseIf (sPoint.Y <= e.Y AndAlso e.Y <= ePoint.Y) AndAlso (e.X <= sPoint.X + DragAreaWidth) AndAlso (sPoint.X - DragAreaWidth) <= e.X Then
                cond = DragCondition.SizingWest
            ElseIf (sPoint.Y <= e.Y AndAlso e.Y <= ePoint.Y) AndAlso (e.X <= ePoint.X + DragAreaWidth) AndAlso (ePoint.X - DragAreaWidth) <= e.X Then
                cond = DragCondition.SizingEast
            ElseIf (sPoint.X <= e.X AndAlso e.X <= ePoint.X) AndAlso (e.Y <= sPoint.Y + DragAreaWidth) AndAlso (sPoint.Y - DragAreaWidth) <= e.Y Then
                cond = DragCondition.SizingNorth
            ElseIf (sPoint.X <= e.X AndAlso e.X <= ePoint.X) AndAlso (e.Y <= ePoint.Y + DragAreaWidth) AndAlso (ePoint.Y - DragAreaWidth) <= e.Y Then
                cond = DragCondition.SizingSouth
            ElseIf (sPoint.X + DragAreaWidth <= e.X) AndAlso (sPoint.Y + DragAreaWidth <= e.Y) AndAlso (e.X <= ePoint.X - DragAreaWidth) AndAlso (e.Y <= ePoint.Y - DragAreaWidth) Then
                cond = DragCondition.Moving
            End If

            ' Both drag positions start at the press, so the first move's offset counts from here.
            sPos = e.Location
            ePos = e.Location

        ElseIf (e.Button = MouseButtons.Right) Then
            ' A right press is recorded in AutoPassport and the two tilt modes, not in
            ' AutoOriginal.
            If cond = DragCondition.AutoPassport Or cond = DragCondition.TiltModify Or cond = DragCondition.TiltModifyV Then
                tmpPoint = e.Location
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws on top of pbxMain through CreateGraphics: the guide lines of the current click step,
    ''' or the cursor and, during a left drag, the dashed fitted box. The Exit Sub lines still run
    ''' the Finally, which disposes the Graphics.
    ''' </summary>
    Protected Sub pbxMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxMain.MouseMove
        Dim grphc As Graphics = Nothing
        Try
            grphc = pbxMain.CreateGraphics
            ' Automatic modes: Center shows a red vertical line, Head a green horizontal line
            ' labelled above it, Chin a blue horizontal line labelled below it.
            If cond = DragCondition.AutoPassport OrElse cond = DragCondition.AutoOriginal Then
                If (clickCond = ClickCondition.Center) Then
                    pbxMain.Cursor = Cursors.Cross
                    grphc.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                    ' Refresh repaints at once and erases the previous guide; drawing before it
                    ' would be wiped.
                    pbxMain.Refresh()
                    grphc.DrawLine(Pens.Red, e.X, 0, e.X, Me.pbxMain.Height)

                    Call DrawString(e.X + 1, 1, "Center（顔の中心）")
                    Exit Sub
                End If
            End If
            If cond = DragCondition.AutoPassport OrElse cond = DragCondition.AutoOriginal Then
                If (clickCond = ClickCondition.Head) Then
                    pbxMain.Cursor = Cursors.Cross
                    grphc.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                    pbxMain.Refresh()
                    grphc.DrawLine(Pens.Green, 0, e.Y, Me.pbxMain.Width, e.Y)

                    Dim rect As SizeF
                    Using fn As New Font("メイリオ", 10), sf As New StringFormat
                        ' The label's height is measured so that it sits just above the line: y =
                        ' e.Y − 2 − height.
                        rect = grphc.MeasureString("Head（頭の頂点）", fn, 300, sf)
                    End Using
                    Call DrawString(1, e.Y - 2 - rect.Height, "Head（頭の頂点）")
                    Exit Sub
                End If
            End If
            If cond = DragCondition.AutoPassport OrElse cond = DragCondition.AutoOriginal Then
                If (clickCond = ClickCondition.Chin) Then
                    pbxMain.Cursor = Cursors.Cross
                    grphc.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                    pbxMain.Refresh()
                    grphc.DrawLine(Pens.Blue, 0, e.Y, Me.pbxMain.Width, e.Y)

                    Call DrawString(1, e.Y + 1, "Chin（あごの頂点）")
                    Exit Sub
                End If
            End If

            If (cond = DragCondition.TiltModify) OrElse (cond = DragCondition.TiltModifyV) Then
                If (clickCond = ClickCondition.First) Then
                    pbxMain.Cursor = Cursors.Cross
                    grphc.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                    pbxMain.Refresh()
                    grphc.DrawLine(Pens.Blue, e.X, 0, e.X, Me.pbxMain.Height)
                    grphc.DrawLine(Pens.Blue, 0, e.Y, Me.pbxMain.Width, e.Y)

                    Call DrawString(e.X + 1, 0, "始点を選択")
                    Exit Sub
                End If
            End If

            If (cond = DragCondition.TiltModify) AndAlso (clickCond = ClickCondition.Second) Then

                ' The pan cursor is picked by the quadrant of the pointer around pFirst; on a line
                ' through pFirst none of the tests match and the cursor stays as it was. The
                ' dashed red line shows the tilt, and the 16-pixel blue cross marks pFirst.
                If pFirst.X < e.X AndAlso pFirst.Y < e.Y Then
                    pbxMain.Cursor = Cursors.PanNE
                ElseIf pFirst.X < e.X AndAlso e.Y < pFirst.Y Then
                    pbxMain.Cursor = Cursors.PanSE
                ElseIf e.X < pFirst.X AndAlso e.Y < pFirst.Y Then
                    pbxMain.Cursor = Cursors.PanSW
                ElseIf e.X < pFirst.X AndAlso pFirst.Y < e.Y Then
                    pbxMain.Cursor = Cursors.PanNW
                End If

                grphc.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Dim rpn As New Pen(Color.Red, 2)
                rpn.DashStyle = Drawing2D.DashStyle.Dash
                pbxMain.Refresh()
                grphc.DrawLine(rpn, pFirst.X, pFirst.Y, e.X, e.Y)
                Using bpn As New Pen(Color.Blue, 2)
                    grphc.DrawLine(bpn, pFirst.X - 8, pFirst.Y, pFirst.X + 8, pFirst.Y)
                    grphc.DrawLine(bpn, pFirst.X, pFirst.Y - 8, pFirst.X, pFirst.Y + 8)
                End Using
                rpn.Dispose()
                Call DrawString(e.X + 10, e.Y + 10, "終点（両眼と平行に）")

            ElseIf (cond = DragCondition.TiltModifyV) AndAlso (clickCond = ClickCondition.Second) Then

                ' Same drawing as the level tilt, with the cursor arrows mirrored for the vertical
                ' mode.
                If pFirst.X < e.X AndAlso pFirst.Y < e.Y Then
                    pbxMain.Cursor = Cursors.PanSW
                ElseIf pFirst.X < e.X AndAlso e.Y < pFirst.Y Then
                    pbxMain.Cursor = Cursors.PanNW
                ElseIf e.X < pFirst.X AndAlso e.Y < pFirst.Y Then
                    pbxMain.Cursor = Cursors.PanNE
                ElseIf e.X < pFirst.X AndAlso pFirst.Y < e.Y Then
                    pbxMain.Cursor = Cursors.PanSE
                End If

                grphc.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Dim rpn As New Pen(Color.Red, 2)
                rpn.DashStyle = Drawing2D.DashStyle.Dash
                pbxMain.Refresh()
                grphc.DrawLine(rpn, pFirst.X, pFirst.Y, e.X, e.Y)
                Using bpn As New Pen(Color.Blue, 2)
                    grphc.DrawLine(bpn, pFirst.X - 8, pFirst.Y, pFirst.X + 8, pFirst.Y)
                    grphc.DrawLine(bpn, pFirst.X, pFirst.Y - 8, pFirst.X, pFirst.Y + 8)
                End Using
                rpn.Dispose()
                Call DrawString(e.X + 10, e.Y + 10, "終点（顔の中心線と平行に）")

            Else
                ''取り消し等
                ''カーソルの状態
                If (cond = DragCondition.None) Or (cond = DragCondition.Creating) Then
                    ' Outside a drag, the tests repeat those of MouseDown in the same order, so
                    ' the cursor shows what a press there would grab. During a drag, cond alone
                    ' picks it.
                    pbxMain.Cursor = Cursors.Cross

                ElseIf (cond = DragCondition.SizingNE) OrElse ((e.X <= ePoint.X + DragAreaWidth) AndAlso (ePoint.X - DragAreaWidth) <= e.X AndAlso (sPoint.Y - DragAreaWidth) <= e.Y AndAlso e.Y <= (sPoint.Y + DragAreaWidth)) Then
                    pbxMain.Cursor = Cursors.SizeNESW
                ElseIf (cond = DragCondition.SizingSW) OrElse (e.X <= (sPoint.X + DragAreaWidth) AndAlso (sPoint.X - DragAreaWidth) <= e.X AndAlso (ePoint.Y - DragAreaWidth) <= e.Y AndAlso e.Y <= (ePoint.Y + DragAreaWidth)) Then
                    pbxMain.Cursor = Cursors.SizeNESW
                ElseIf (cond = DragCondition.SizingNW) OrElse ((e.X <= (sPoint.X + DragAreaWidth)) AndAlso (sPoint.X - DragAreaWidth) <= e.X AndAlso (sPoint.Y - DragAreaWidth) <= e.Y AndAlso e.Y <= (sPoint.Y + DragAreaWidth)) Then
                    pbxMain.Cursor = Cursors.SizeNWSE
                ElseIf (cond = DragCondition.SizingSE) OrElse ((e.X <= (ePoint.X + DragAreaWidth)) AndAlso (ePoint.X - DragAreaWidth) <= e.X AndAlso (ePoint.Y - DragAreaWidth) <= e.Y AndAlso e.Y <= (ePoint.Y + DragAreaWidth)) Then
                    pbxMain.Cursor = Cursors.SizeNWSE
                ElseIf (cond = DragCondition.SizingWest) OrElse ((sPoint.Y <= e.Y AndAlso e.Y <= ePoint.Y) AndAlso (e.X <= sPoint.X + DragAreaWidth) AndAlso (sPoint.X - DragAreaWidth) <= e.X) Then
                    pbxMain.Cursor = Cursors.SizeWE
                ElseIf (cond = DragCondition.SizingEast) OrElse ((sPoint.Y <= e.Y AndAlso e.Y <= ePoint.Y) AndAlso (e.X <= ePoint.X + DragAreaWidth) AndAlso (ePoint.X - DragAreaWidth) <= e.X) Then
                    pbxMain.Cursor = Cursors.SizeWE
                ElseIf (cond = DragCondition.SizingNorth) OrElse ((sPoint.X <= e.X AndAlso e.X <= ePoint.X) AndAlso (e.Y <= sPoint.Y + DragAreaWidth) AndAlso (sPoint.Y - DragAreaWidth) <= e.Y) Then
                    pbxMain.Cursor = Cursors.SizeNS
                ElseIf (cond = DragCondition.SizingSouth) OrElse ((sPoint.X <= e.X AndAlso e.X <= ePoint.X) AndAlso (e.Y <= ePoint.Y + DragAreaWidth) AndAlso (ePoint.Y - DragAreaWidth) <= e.Y) Then
                    pbxMain.Cursor = Cursors.SizeNS
                ElseIf (cond = DragCondition.Moving) OrElse ((sPoint.X + DragAreaWidth <= e.X) AndAlso (sPoint.Y + DragAreaWidth <= e.Y) AndAlso (e.X <= ePoint.X - DragAreaWidth) AndAlso (e.Y <= ePoint.Y - DragAreaWidth)) Then
                    pbxMain.Cursor = Cursors.SizeAll
                ElseIf cond = DragCondition.Created Then
                    pbxMain.Cursor = Cursors.Default
                Else
                    pbxMain.Cursor = Cursors.Default
                End If

                ' While the left button is held, the latest position goes into ePos and
                ' GetNewPoints fits the box into the locals psPos and pePos, so the dashed box and
                ' preview show the ratio-locked result, not the raw pointer.
                If (e.Button = MouseButtons.Left) Then
                    Dim rpn As New Pen(Color.Navy, Me.DragLineWidth)
                    Dim psPos As Point
                    Dim pePos As Point
                    rpn.DashStyle = Drawing2D.DashStyle.Dash
                    pbxMain.Refresh()
                    ePos = e.Location
                    ' In Creating mode this call also writes the field ePoint, so the new box's
                    ' far corner follows each move.
                    GetNewPoints(psPos, pePos)
                    grphc.DrawRectangle(rpn, psPos.X, psPos.Y, pePos.X - psPos.X, pePos.Y - psPos.Y)
                    If Me.ellipseClip Then
                        grphc.DrawEllipse(rpn, psPos.X, psPos.Y, pePos.X - psPos.X, pePos.Y - psPos.Y)
                    End If
                    CreatePreview(psPos, pePos)

                    ' CInt rounds half to even, so corners 100 and 301 give a center of 200.
                    Dim center As New Point(CInt((psPos.X + pePos.X) / 2), CInt((psPos.Y + pePos.Y) / 2))
                    If (_drawHCenter) Then
                        grphc.DrawLine(Pens.Red, center.X, psPos.Y, center.X, pePos.Y)
                    End If
                    If (_drawVCenter) Then
                        grphc.DrawLine(Pens.Red, psPos.X, center.Y, pePos.X, center.Y)
                    End If
                    rpn.Dispose()

                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            If Not IsNothing(grphc) Then
                grphc.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Computes the box for the current mode from the stored corners sPoint and ePoint plus the
    ''' drag offset ePos − sPos, and returns it through the ByRef parameters. Sizing modes keep a
    ''' height of at least 50 and a width of at least CInt(50 × PhotoRatio) display pixels, and with
    ''' MovingLimit the corners stay between 0 and Width − 1 or Height − 1.
    ''' </summary>
    Protected Sub GetNewPoints(ByRef sPos3 As Point, ByRef ePos3 As Point)
        Dim w As Integer
        Dim h As Integer

        Select Case cond

            Case DragCondition.Creating
                Dim tmpMultiple As Integer
                ' tmpMultiple is +1 when both drag offsets have the same sign and −1 otherwise, so
                ' the far corner derived from one axis moves in the drag's direction on the other.
                ' The comparison then keeps the axis that gives the smaller box: from (100,100) to
                ' (260,300) with ratio 0.75, 160/200 = 0.8 ≥ 0.75, so ePoint becomes (260, 100 +
                ' 160/0.75) = (260,313).
                tmpMultiple = CInt(IIf(ePos.X - sPos.X < 0, -1, 1) * IIf(ePos.Y - sPos.Y < 0, -1, 1))

                ''範囲作成
                ''比率を考慮
                If (ePos.X - sPos.X) / (ePos.Y - sPos.Y) < _settings.PhotoRatio Then
                    ''横向きレイアウト
                    ePoint = New Point(CInt(sPos.X + ((ePos.Y - sPos.Y) * _settings.PhotoRatio * tmpMultiple)), ePos.Y)
                Else
                    ''縦向きレイアウト
                    ePoint = New Point(ePos.X, CInt(sPos.Y + ((ePos.X - sPos.X) / _settings.PhotoRatio * tmpMultiple)))
                End If

                ''ドラッグ範囲が逆向きの場合の救済措置
                sPos3 = New Point(IIf(sPoint.X < ePoint.X, sPoint.X, ePoint.X), IIf(sPoint.Y < ePoint.Y, sPoint.Y, ePoint.Y))
                ' The corners are ordered so that sPos3 holds the smaller X and Y and ePos3 the
                ' larger.
                ePos3 = New Point(IIf(sPoint.X < ePoint.X, ePoint.X, sPoint.X), IIf(sPoint.Y < ePoint.Y, ePoint.Y, sPoint.Y))

                ''もろもろ端を超えた場合の救済措置
                If (sPos.X < ePos.X AndAlso sPos.Y < ePos.Y) Then
                    ' Clamps height, widens to fit the ratio, clamps width, then re-derives the
                    ' height. With a last column of 399 and ratio 0.75, (300,100)-(420,260) is cut
                    ' to X 399, and the height becomes 99/0.75 = 132, giving (300,100)-(399,232).
                    If Me.IsMovingLimit Then
                        If ePos3.Y > Me.pbxMain.Height - 1 Then
                            ePos3.Y = Me.pbxMain.Height - 1
                        End If
                    End If
                    h = CInt((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X))
                    ePos3.X = ePos3.X + h
                    If Me.IsMovingLimit Then
                        If ePos3.X > Me.pbxMain.Width - 1 Then
                            ePos3.X = Me.pbxMain.Width - 1
                        End If
                    End If
                    w = CInt((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y))
                    ePos3.Y = ePos3.Y + w
                Else
                    ' A drag that is not toward lower right on both axes ends as a single point,
                    ' which CreatePreviewImage turns down, so no preview is drawn.
                    ePos3 = sPos3
                End If

            ' Both corners shift by the offset. The limits push the whole box back inside without
            ' changing its size: a box (10,10)-(110,140) dragged 30 pixels left becomes
            ' (0,10)-(100,140).
            Case DragCondition.Moving
                ''範囲移動中
                sPos3 = New Point(sPoint.X + (ePos.X - sPos.X), sPoint.Y + (ePos.Y - sPos.Y))
                ePos3 = New Point(ePoint.X + (ePos.X - sPos.X), ePoint.Y + (ePos.Y - sPos.Y))
                If Me.IsMovingLimit Then
                    If (sPos3.X < 0) Then
                        ePos3.X = ePos3.X - sPos3.X
                        sPos3.X = 0
                    End If
                    If (sPos3.Y < 0) Then
                        ePos3.Y = ePos3.Y - sPos3.Y
                        sPos3.Y = 0
                    End If
                    If (ePos3.X > Me.pbxMain.Width - 1) Then
                        sPos3.X = sPos3.X - (ePos3.X - (Me.pbxMain.Width - 1))
                        ePos3.X = Me.pbxMain.Width - 1
                    End If
                    If (ePos3.Y > Me.pbxMain.Height - 1) Then
                        sPos3.Y = sPos3.Y - (ePos3.Y - (Me.pbxMain.Height - 1))
                        ePos3.Y = Me.pbxMain.Height - 1
                    End If

                End If

            ' Only the top edge follows the mouse. The width then grows or shrinks by h on each
            ' side to match the ratio: (100,100)-(250,300) with ratio 0.75 dragged up 40 gets a
            ' height of 240 and a target width of 180, so h = 15 and the box is (85,60)-(265,300).
            Case DragCondition.SizingNorth
                ''範囲縮小中(N)
                sPos3 = New Point(sPoint.X, sPoint.Y + (ePos.Y - sPos.Y))
                ePos3 = New Point(ePoint.X, ePoint.Y)

                ' Moves the top edge back to keep the minimum height of 50.
                If (ePos3.Y - sPos3.Y < 50) Then
                    sPos3.Y = ePos3.Y - 50
                End If

                If Me.IsMovingLimit Then

                    If (sPos3.Y < 0) Then
                        sPos3.Y = 0
                    End If

                    h = CInt(((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X)) / 2)
                    sPos3.X = sPos3.X - h
                    ePos3.X = ePos3.X + h

                    ''もろもろ端を超えた場合の救済措置
                    If (sPos3.X < 0 OrElse Me.pbxMain.Width - 1 < ePos3.X) Then

                        ' When a side crosses an edge, h becomes the smaller margin, which is
                        ' negative for the crossed side, and the top edge is re-derived from the
                        ' narrowed width. In the example above with a last column of 259, h = −6,
                        ' the top becomes 300 − 168/0.75 = 76, and the box is (91,76)-(259,300).
                        h = CInt(IIf(sPos3.X < Me.pbxMain.Width - 1 - ePos3.X, sPos3.X, Me.pbxMain.Width - 1 - ePos3.X))
                        sPos3.Y = CInt(ePos3.Y - ((ePos3.X - sPos3.X + h * 2) / _settings.PhotoRatio))
                        sPos3.X = sPos3.X - h
                        ePos3.X = ePos3.X + h

                    End If
                Else
                    h = CInt(((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X)) / 2)
                    sPos3.X = sPos3.X - h
                    ePos3.X = ePos3.X + h
                End If

            ' Mirror of the north edge: the bottom follows the mouse, the width is re-centred on
            ' the ratio, and on an edge overflow the bottom is re-derived from the narrowed width.
            Case DragCondition.SizingSouth
                ''範囲縮小中(S)
                sPos3 = New Point(sPoint.X, sPoint.Y)
                ePos3 = New Point(ePoint.X, ePoint.Y + (ePos.Y - sPos.Y))

                If (ePos3.Y - sPos3.Y < 50) Then
                    ePos3.Y = sPos3.Y + 50
                End If

                If Me.IsMovingLimit Then

                    If (ePos3.Y > Me.pbxMain.Height - 1) Then
                        ePos3.Y = Me.pbxMain.Height - 1
                    End If

                    h = CInt(((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X)) / 2)
                    sPos3.X = sPos3.X - h
                    ePos3.X = ePos3.X + h

                    ''もろもろ端を超えた場合の救済措置
                    If (sPos3.X < 0 OrElse Me.pbxMain.Width - 1 < ePos3.X) Then

                        h = CInt(IIf(sPos3.X < Me.pbxMain.Width - 1 - ePos3.X, sPos3.X, Me.pbxMain.Width - 1 - ePos3.X))
                        ePos3.Y = CInt(sPos3.Y + ((ePos3.X - sPos3.X + h * 2) / _settings.PhotoRatio))
                        sPos3.X = sPos3.X - h
                        ePos3.X = ePos3.X + h

                    End If
                Else
                    h = CInt(((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X)) / 2)
                    sPos3.X = sPos3.X - h
                    ePos3.X = ePos3.X + h
                End If

            ' Only the right edge follows the mouse, and the height is re-centred above and below
            ' by w to match the ratio.
            Case DragCondition.SizingEast
                ''範囲縮小中(E)
                sPos3 = New Point(sPoint.X, sPoint.Y)
                ePos3 = New Point(ePoint.X + (ePos.X - sPos.X), ePoint.Y)

                ' The minimum width rounds half to even: with ratio 0.75, CInt(37.5) gives 38.
                If (ePos3.X - sPos3.X < CInt(50 * _settings.PhotoRatio)) Then
                    ePos3.X = sPos3.X + CInt(50 * _settings.PhotoRatio)
                End If

                If Me.IsMovingLimit Then

                    If (ePos3.X > Me.pbxMain.Width - 1) Then
                        ePos3.X = Me.pbxMain.Width - 1
                    End If

                    ' If the re-centred height crosses the top or bottom, w becomes the smaller
                    ' margin and the right edge is re-derived from the shortened height.
                    w = CInt(((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y)) / 2)
                    sPos3.Y = sPos3.Y - w
                    ePos3.Y = ePos3.Y + w

                    ''もろもろ端を超えた場合の救済措置
                    If (sPos3.Y < 0 OrElse Me.pbxMain.Height - 1 < ePos3.Y) Then
                        w = CInt(IIf(sPos3.Y < Me.pbxMain.Height - 1 - ePos3.Y, sPos3.Y, Me.pbxMain.Height - 1 - ePos3.Y))
                        ePos3.X = CInt(sPos3.X + ((ePos3.Y - sPos3.Y + w * 2) * _settings.PhotoRatio))
                        sPos3.Y = sPos3.Y - w
                        ePos3.Y = ePos3.Y + w
                    End If
                Else
                    w = CInt(((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y)) / 2)
                    sPos3.Y = sPos3.Y - w
                    ePos3.Y = ePos3.Y + w
                End If

            ' Mirror of the east edge, with the left edge following the mouse and re-derived on an
            ' overflow.
            Case DragCondition.SizingWest
                ''範囲縮小中(W)
                sPos3 = New Point(sPoint.X + (ePos.X - sPos.X), sPoint.Y)
                ePos3 = New Point(ePoint.X, ePoint.Y)

                If (ePos3.X - sPos3.X < CInt(50 * _settings.PhotoRatio)) Then
                    sPos3.X = ePos3.X - CInt(50 * _settings.PhotoRatio)
                End If

                If Me.IsMovingLimit Then

                    If (sPos3.X < 0) Then
                        sPos3.X = 0
                    End If

                    w = CInt(((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y)) / 2)
                    sPos3.Y = sPos3.Y - w
                    ePos3.Y = ePos3.Y + w

                    ''もろもろ端を超えた場合の救済措置
                    If (sPos3.Y < 0 OrElse Me.pbxMain.Height - 1 < ePos3.Y) Then
                        w = CInt(IIf(sPos3.Y < Me.pbxMain.Height - 1 - ePos3.Y, sPos3.Y, Me.pbxMain.Height - 1 - ePos3.Y))
                        sPos3.X = CInt(ePos3.X - ((ePos3.Y - sPos3.Y + w * 2) * _settings.PhotoRatio))
                        sPos3.Y = sPos3.Y - w
                        ePos3.Y = ePos3.Y + w
                    End If
                Else
                    w = CInt(((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y)) / 2)
                    sPos3.Y = sPos3.Y - w
                    ePos3.Y = ePos3.Y + w
                End If

            ' The top-left corner stays fixed. The height is kept to at least 50 and clamped, the
            ' width follows the height and is then kept to its minimum and clamped, and finally
            ' the height is re-derived from the width, so clamping the width can shorten the box.
            Case DragCondition.SizingSE
                ''範囲縮小中(SE)
                sPos3 = New Point(sPoint.X, sPoint.Y)
                ePos3 = New Point(ePoint.X + (ePos.X - sPos.X), ePoint.Y + (ePos.Y - sPos.Y))
                If (ePos3.Y - sPos3.Y < 50) Then
                    ePos3.Y = sPos3.Y + 50
                End If

                ''ドラッグ範囲が画像範囲を超える場合の救済措置
                If Me.IsMovingLimit Then
                    If (ePos3.Y > Me.pbxMain.Height - 1) Then
                        ePos3.Y = Me.pbxMain.Height - 1
                    End If
                End If

                ' The width is adjusted at the right end to match the height.
                w = CInt((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X))
                ePos3.X = ePos3.X + w

                ''最小の大きさ以下になる場合の救済措置
                If (ePos3.X - sPos3.X < CInt(50 * _settings.PhotoRatio)) Then
                    ePos3.X = sPos3.X + CInt(50 * _settings.PhotoRatio)
                End If

                If Me.IsMovingLimit Then
                    If (ePos3.X > Me.pbxMain.Width - 1) Then
                        ePos3.X = Me.pbxMain.Width - 1
                    End If
                End If

                ' Re-deriving the height from the final width keeps the ratio after any width
                ' clamp.
                h = CInt((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y))
                ePos3.Y = ePos3.Y + h

            ' The top-right corner stays fixed and the left edge moves; the same order of steps as
            ' SE, with the width adjusted at the left end.
            Case DragCondition.SizingSW
                ''範囲縮小中(SW)
                sPos3 = New Point(sPoint.X + (ePos.X - sPos.X), sPoint.Y)
                ePos3 = New Point(ePoint.X, ePoint.Y + (ePos.Y - sPos.Y))

                If (ePos3.Y - sPos3.Y < 50) Then
                    ePos3.Y = sPos3.Y + 50
                End If

                ''ドラッグ範囲が画像範囲を超える場合の救済措置
                If Me.IsMovingLimit Then
                    If (ePos3.Y > Me.pbxMain.Height - 1) Then
                        ePos3.Y = Me.pbxMain.Height - 1
                    End If
                End If

                ' w is the width still needed, taken off the left side.
                w = CInt((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X))
                sPos3.X = sPos3.X - w

                ''最小の大きさ以下になる場合の救済措置
                If (ePos3.X - sPos3.X < CInt(50 * _settings.PhotoRatio)) Then
                    sPos3.X = ePos3.X - CInt(50 * _settings.PhotoRatio)
                End If

                If Me.IsMovingLimit Then
                    If (sPos3.X < 0) Then
                        sPos3.X = 0
                    End If
                End If

                h = CInt((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y))
                ePos3.Y = ePos3.Y + h

            ' The bottom-right corner stays fixed. Unlike the other corners, the minimum width is
            ' applied before the width is fitted to the height, and the top is re-derived last.
            Case DragCondition.SizingNW
                ''範囲縮小中(NW)
                sPos3 = New Point(sPoint.X + (ePos.X - sPos.X), sPoint.Y + (ePos.Y - sPos.Y))
                ePos3 = New Point(ePoint.X, ePoint.Y)
                If (ePos3.Y - sPos3.Y < 50) Then
                    sPos3.Y = ePos3.Y - 50
                End If

                ''ドラッグ範囲が画像範囲を超える場合の救済措置
                If Me.IsMovingLimit Then
                    If (sPos3.Y < 0) Then
                        sPos3.Y = 0
                    End If
                End If

                ''最小の大きさ以下になる場合の救済措置
                If (ePos3.X - sPos3.X < CInt(50 * _settings.PhotoRatio)) Then
                    ' Keeps the left edge at least the minimum width from the right edge before
                    ' the ratio fitting.
                    sPos3.X = ePos3.X - CInt(50 * _settings.PhotoRatio)
                End If
                w = CInt((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X))
                sPos3.X = sPos3.X - w
                If Me.IsMovingLimit Then
                    If (sPos3.X < 0) Then
                        sPos3.X = 0
                    End If
                End If
                h = CInt((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y))
                sPos3.Y = sPos3.Y - h

            ' The bottom-left corner stays fixed, the top and right edges move, and the steps
            ' mirror NW with the width adjusted at the right end.
            Case DragCondition.SizingNE
                ''範囲縮小中(NE)
                sPos3 = New Point(sPoint.X, sPoint.Y + (ePos.Y - sPos.Y))
                ePos3 = New Point(ePoint.X + (ePos.X - sPos.X), ePoint.Y)
                If (ePos3.Y - sPos3.Y < 50) Then
                    sPos3.Y = ePos3.Y - 50
                End If

                ''ドラッグ範囲が画像範囲を超える場合の救済措置
                If Me.IsMovingLimit Then
                    If (sPos3.Y < 0) Then
                        sPos3.Y = 0
                    End If
                End If
                w = CInt((ePos3.Y - sPos3.Y) * _settings.PhotoRatio - (ePos3.X - sPos3.X))
                ePos3.X = ePos3.X + w

                ''最小の大きさ以下になる場合の救済措置
                If (ePos3.X - sPos3.X < CInt(50 * _settings.PhotoRatio)) Then
                    ePos3.X = sPos3.X + CInt(50 * _settings.PhotoRatio)
                End If

                If Me.IsMovingLimit Then
                    If (ePos3.X > Me.pbxMain.Width - 1) Then
                        ePos3.X = Me.pbxMain.Width - 1
                    End If
                End If
                h = CInt((ePos3.X - sPos3.X) / _settings.PhotoRatio - (ePos3.Y - sPos3.Y))
                sPos3.Y = sPos3.Y - h

            ' Created, None and the automatic and tilt modes return the stored corners unchanged.
            Case Else
                sPos3 = sPoint
                ePos3 = ePoint

        End Select
    End Sub

    ' Arrow keys stay with the canvas for the KeyUp below; otherwise Mono moves the focus on them.
    Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
        Return keyData = Keys.Up OrElse keyData = Keys.Down OrElse keyData = Keys.Left OrElse keyData = Keys.Right OrElse MyBase.IsInputKey(keyData)
    End Function
    ''' <summary>
    ''' Each arrow key release moves both corners by one display pixel, about three picture pixels
    ''' at a scale of 0.33; no limit or ratio check is applied here.
    ''' </summary>
    Sub MainCanvasBase_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.Up
                sPoint.Y -= 1
                ePoint.Y -= 1
            Case Keys.Down
                sPoint.Y += 1
                ePoint.Y += 1
            Case Keys.Right
                sPoint.X += 1
                ePoint.X += 1
            Case Keys.Left
                sPoint.X -= 1
                ePoint.X -= 1
        End Select

        ' Draws the preview again from the moved corners.
        RefreshPreview()

        Me.pbxMain.Invalidate()
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the control the same size as the picture box, then rebuilds the scaled copy at the
    ''' current _scale.
    ''' </summary>
    Protected Sub pbxMain_SizeChanged(sender As Object, e As System.EventArgs) Handles pbxMain.SizeChanged
        Me.Size = Me.pbxMain.Size
        Call Me.RefreshImage()
    End Sub

    ''' <summary>
    ''' Rebuilds the scaled copy of the picture and forces an immediate repaint of pbxMain; without
    ''' a picture it does nothing.
    ''' </summary>
    Protected Sub RefreshImage()
        If Not IsNothing(_inputBitmap) Then
            Dim g As Graphics = Nothing
            Try
                Dim old As Bitmap = _inputMiniBitmap
                _inputMiniBitmap = New Bitmap(Convert.ToInt32(_inputBitmap.Width * _scale), Convert.ToInt32(_inputBitmap.Height * _scale))
                If Not IsNothing(old) Then old.Dispose()
                g = Graphics.FromImage(_inputMiniBitmap)
                g.InterpolationMode = Drawing2D.InterpolationMode.High
                g.DrawImage(_inputBitmap, 0, 0, Convert.ToSingle(_scale * _inputBitmap.Width), Convert.ToSingle(_scale * _inputBitmap.Height))

                ' Refresh repaints synchronously, unlike Invalidate, so the overlay drawn by
                ' MouseMove lands after the repaint.
                pbxMain.Refresh()

            Catch ex As Exception
                Throw
            Finally
                If Not IsNothing(g) Then
                    g.Dispose()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws a label on a white box with a black frame at (x,y), with the text inset by one pixel.
    ''' </summary>
    Protected Sub DrawString(x As Single, y As Single, str As String)
        Dim grphc As Graphics = Nothing
        Dim bs As SolidBrush = Nothing
        Dim fn As Font = Nothing

        Try

            grphc = pbxMain.CreateGraphics
            bs = New SolidBrush(Color.White)
            fn = New Font("メイリオ", 10)
            Dim strFormat As New StringFormat

            ' The layout width of 300 wraps longer labels onto more lines, and the box grows to
            ' fit them.
            Dim tmpSize As SizeF = grphc.MeasureString(str, fn, 300, strFormat)
            grphc.FillRectangle(bs, x, y, tmpSize.Width, tmpSize.Height)
            grphc.DrawRectangle(Pens.Black, x, y, tmpSize.Width, tmpSize.Height)
            grphc.DrawString(str, fn, Brushes.Black, x + 1, y + 1, strFormat)
            strFormat.Dispose()

        Catch ex As Exception
            Throw
        Finally
            If Not IsNothing(bs) Then
                bs.Dispose()
            End If
            If Not IsNothing(fn) Then
                fn.Dispose()
            End If
            If Not IsNothing(grphc) Then
                grphc.Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Draws the preview of the stored box, as after an arrow-key move.
    ''' </summary>
    Public Sub RefreshPreview()
        Call CreatePreview(sPoint, ePoint)
    End Sub
    ''' <summary>
    ''' Returns a new bitmap of the stored box at picture resolution, which the caller disposes, or
    ''' Nothing when there is no box or picture.
    ''' </summary>
    Public Function PreviewImage() As Bitmap
        Return CreatePreviewImage(sPoint, ePoint)
    End Function
    ''' <summary>
    ''' Fits the cutout into PreviewPictureBox at PhotoRatio, centered with bands on the long side,
    ''' composed on an offscreen bitmap and then drawn onto the preview in one step. Without a
    ''' cutout it draws nothing.
    ''' </summary>
    Protected Sub CreatePreview(sPos As Point, ePos As Point)
        Dim grphc As Graphics = Nothing
        Dim pv As Graphics = Nothing
        Dim pvImage As Bitmap = CreatePreviewImage(sPos, ePos)
        ' Created before the Try and disposed in its Finally, so it is released even when nothing
        ' is drawn.
        Dim pvb As Bitmap = New Bitmap(Me.PreviewPictureBox.Width, Me.PreviewPictureBox.Height)

        Try
            If Not IsNothing(pvImage) Then
                grphc = Graphics.FromImage(pvb)
                Dim resultRect As Rectangle
                ' A 200×300 preview with ratio 0.75 needs a height of 200/0.75 = 266.67 < 300, so
                ' the picture goes in (0,17) with size 200×267 and bands above and below.
                If Me.PreviewPictureBox.Height > Me.PreviewPictureBox.Width / _settings.PhotoRatio Then
                    '縦長のConteiner
                    resultRect = New Rectangle(0,
                                             CInt((Me.PreviewPictureBox.Height - (Me.PreviewPictureBox.Width / _settings.PhotoRatio)) / 2),
                                             Me.PreviewPictureBox.Width,
                                             CInt(Me.PreviewPictureBox.Width / _settings.PhotoRatio))
                Else
                    '横長のConteiner
                    resultRect = New Rectangle(CInt((Me.PreviewPictureBox.Width - (Me.PreviewPictureBox.Height * _settings.PhotoRatio)) / 2),
                                             0,
                                             CInt(Me.PreviewPictureBox.Height * _settings.PhotoRatio),
                                             Me.PreviewPictureBox.Height)
                End If
                grphc.DrawImage(pvImage, resultRect)

                ''PictureBoxに描画
                pv = Me.PreviewPictureBox.CreateGraphics

                ' The whole offscreen frame is copied, so the bands outside resultRect keep the
                ' bitmap's transparent start state. Drawing through CreateGraphics is not kept, so
                ' the next repaint of the preview clears it.
                pv.DrawImage(pvb, grphc.VisibleClipBounds)
            End If
        Catch ex As Exception
            Throw
        Finally
            If Not IsNothing(pvImage) Then
                pvImage.Dispose()
            End If
            If Not IsNothing(pvb) Then
                pvb.Dispose()
            End If
            If Not IsNothing(grphc) Then
                grphc.Dispose()
            End If
            If Not IsNothing(pv) Then
                pv.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Returns a new bitmap of the box cut from the full-size picture, and the caller disposes it.
    ''' Returns Nothing when there is no picture, or the corners are not ordered top-left to
    ''' bottom-right or leave no width or height.
    ''' </summary>
    Protected Function CreatePreviewImage(sPos As Point, ePos As Point) As Bitmap
        ''grphc As Graphics = NothingはVB2008から少しは進化したけど…
        Dim grphc As Graphics = Nothing
        ' The path, brush and Graphics are disposed in the Finally, but resultBMP is handed to the
        ' caller.
        Dim grphcPath As Drawing2D.GraphicsPath = Nothing
        Dim objGPB As Drawing2D.PathGradientBrush = Nothing
        Dim resultBMP As Bitmap = Nothing
        Try
            If Not IsNothing(_inputBitmap) Then
                ''描画の最大・最小を逆にしたらだめだよ
                If sPos.X >= ePos.X OrElse sPos.Y >= ePos.Y Then
                    ' Covers reversed corners and zero-size boxes, such as the single point
                    ' GetNewPoints produces for a reversed new drag.
                    Return Nothing
                End If

                ''切り出し範囲の作成
                Dim cutRect As New Rectangle(CInt(sPos.X / _scale),
                                             CInt(sPos.Y / _scale),
                                             CInt((ePos.X - sPos.X) / _scale),
                                             CInt((ePos.Y - sPos.Y) / _scale))

                ''書き込み先のPreviewBitmapとGraphicsを設定
                resultBMP = New Bitmap(cutRect.Width, cutRect.Height)
                ' Sized in picture pixels, so the cutout keeps full resolution. At 0.33 a box
                ' (66,33)-(198,209) becomes a 400×533 rectangle at (200,100).
                grphc = Graphics.FromImage(resultBMP)

                ''切り抜き
                grphc.Clear(InitialColor)
                ' The path traces either the ellipse or the whole rectangle; the smoothing brush
                ' below fades along it.
                grphcPath = New Drawing2D.GraphicsPath
                ' Inside an ellipse clip only the inscribed ellipse is drawn, and the corners keep
                ' InitialColor.
                If Me.ellipseClip Then
                    grphcPath.AddEllipse(grphc.VisibleClipBounds)
                    Dim rgn As New Region(grphcPath)
                    grphc.Clip = rgn
                Else
                    grphcPath.AddRectangle(grphc.VisibleClipBounds)
                End If

                ' The box's area in the full picture is stretched onto the whole result bitmap.
                grphc.DrawImage(_inputBitmap, grphc.VisibleClipBounds, cutRect, GraphicsUnit.Pixel)

                ' The brush is transparent at its center and InitialColor on the path, painted
                ' over the picture, so the border fades toward InitialColor along the rectangle or
                ' ellipse.
                If Me.smoothingClip Then
                    objGPB = New Drawing2D.PathGradientBrush(grphcPath)
                    objGPB.SurroundColors = {InitialColor} '透明色のPathGradientBrushの境の色を定める
                    objGPB.CenterColor = System.Drawing.Color.Transparent    '中心点の色を定める
                    objGPB.FocusScales = New System.Drawing.PointF(smoothingFocusScale, smoothingFocusScale)   '色がつく範囲を調節
                    grphc.FillRectangle(objGPB, grphc.VisibleClipBounds)
                End If

                ' Returning from inside the Try still runs the Finally, which disposes only the
                ' drawing objects.
                Return resultBMP
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw
        Finally
            If Not IsNothing(grphc) Then
                grphc.Dispose()
            End If
            If Not IsNothing(grphcPath) Then
                grphcPath.Dispose()
            End If
            If Not IsNothing(objGPB) Then
                objGPB.Dispose()
            End If
        End Try
    End Function

#Region "イベント"
    ''' <summary>
    ''' RegionCreated is raised by SetRegion, and by Undo and Redo when the restored mode has a box.
    ''' </summary>
    Public Event RegionCreated()
    Public Event RegionDeleted()
    Public Event RegionMoved()
#End Region


End Class
