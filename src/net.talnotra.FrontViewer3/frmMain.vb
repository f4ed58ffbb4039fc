' Shows one image per window and lets the user rescale it, fit the window to it, pan it, copy,
' paste, tile and save it. Each window keeps the loaded Bitmap in bitmapFile, the wanted display
' size in sizeView and a scaled copy in picView. Every resize follows the same order: capture the
' old picture size, record the anchor point if the window moved, set sizeView, redraw, refit the
' frame by option, then move the window back onto the anchor. Requests from later launches arrive
' as a WM_USER message and open images in new windows. The last window to close saves the view
' mode and ends the application.
Imports net.talnotra.File
Imports net.talnotra.StandardSoftware

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds only the file name without folder. It feeds the title bar and the default name in the
    ''' save dialog.
    ''' </summary>
    Private strFileName As String
    Private strAppTitle As String = "FrontViewer3"
    ''' <summary>
    ''' The image as loaded, never scaled. Nothing is drawn and no resize takes effect while it is
    ''' Nothing.
    ''' </summary>
    Private bitmapFile As Bitmap
    ''' <summary>
    ''' Whether the window has its title, border and menu. The value is stored in soLastMode.
    ''' </summary>
    Private vmtViewMode As ViewModeType
    ''' <summary>
    ''' Target display size in pixels. The resize helpers set it, and refreshView renders the
    ''' picture at this size.
    ''' </summary>
    Private sizeView As Size
    Private pointForm As Point
    Private pointView As Point
    ''' <summary>
    ''' True while Shift is held. In the borderless mode this switches right-drag from moving the
    ''' window to panning the picture.
    ''' </summary>
    Private blnShift As Boolean
    Private blnCtrl As Boolean
    ''' <summary>
    ''' Anchor point on the screen, taken from the corner or centre chosen by soFixPoint.
    ''' AttachFixedWindowPoint moves the window back onto it.
    ''' </summary>
    Private pointFix As Point
    ''' <summary>
    ''' Set by any move or resize of the window. It makes CalculateFixedIfMoved take a new anchor,
    ''' and it is cleared after the program's own repositioning.
    ''' </summary>
    Private blnMoved As Boolean
    ''' <summary>
    ''' Picture size captured before a resize. AttachFrameByRate divides the new size by it to scale
    ''' the window.
    ''' </summary>
    Private sizePictureBeforeResize As Size
    ''' <summary>
    ''' Scroll offset as a positive point, captured with the picture size and scaled by the same
    ''' ratio.
    ''' </summary>
    Private pointAutoScrollPosition As Point
    ''' <summary>
    ''' True once any image has been shown. With the new-window option on, it sends later files to
    ''' new windows.
    ''' </summary>
    Private blnFileOpened As Boolean
    ''' <summary>
    ''' Seven preset zoom menu items, indices 0 to 6, matched one for one with the soSizePercent
    ''' options.
    ''' </summary>
    Friend MenuItem_SizePercent(6) As MenuItem
    ''' <summary>
    ''' Seven preset pixel-size menu items, indices 0 to 6, matched with the soSizePixelWidth and
    ''' soSizePixelHeight options.
    ''' </summary>
    Friend MenuItem_SizePixel(6) As MenuItem

    Public Enum ViewModeType As Integer
        Normal = 0
        NoTitleFrame = 1
    End Enum

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Saved options are loaded only when initOptions reports success. Otherwise the defaults
        ' stay in place.
        If initOptions() Then loadOptions()
        initFileDialogs()
        refreshTitle()
        MenuItem_Quit.Text = strAppTitle + " を終了する(&Q)"
        PMenuItem_Quit.Text = strAppTitle + " を終了する(&Q)"
        createMenuSize()
        ' The startup mode is either the last used mode or a fixed one. For the borderless mode,
        ' removing the menu and the border is what hides the title and frame.
        Select Case soStartUpViewMode.value
            Case StartUpViewMode.LastMode
                Select Case soLastMode.value
                    Case ViewModeType.Normal
                        vmtViewMode = ViewModeType.Normal
                    Case ViewModeType.NoTitleFrame
                        Menu = Nothing
                        FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        vmtViewMode = ViewModeType.NoTitleFrame
                End Select
            Case StartUpViewMode.Normal
                vmtViewMode = ViewModeType.Normal
            Case StartUpViewMode.NoTitleFrame
                Menu = Nothing
                FormBorderStyle = Windows.Forms.FormBorderStyle.None
                vmtViewMode = ViewModeType.NoTitleFrame
        End Select
        ' Stores the chosen mode so the next start can use it under the LastMode setting.
        soLastMode.value = vmtViewMode
        ' The client size is set after any border change, so the picture area starts at 320 by 240
        ' in both modes.
        ClientSize = New Size(320, 240)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Another launch posts WM_USER here. It leaves a message count and the messages in
        ' settings through MultiplexConnecter and the "Commands" section.
        If m.Msg = MultiplexConnecter.WM_USER Then

            Dim oConnecter As New MultiplexConnecter '多重起動情報をやり取りするクラス
            oConnecter.SoftwareOptionSoftwareName = "FrontViewer3"
            Application.DoEvents()
            Dim strCount As String = oConnecter.GetMessageFromSoftwareOption
            Dim intMessageCount As Integer = 0
            Try
                ' A missing or non-numeric count fails the conversion and leaves the count at 0,
                ' which just opens an empty window.
                intMessageCount = CType(strCount, Integer)
            Catch exIgnore As Exception
            End Try
            If intMessageCount = 0 Then
                OpenNewForm()
            Else
                Dim siMultiplexInfo As New SoftwareInfo("FrontViewer3", "Commands")
                Dim oOption As New SoftwareOption(siMultiplexInfo, "Option", SoftwareOption.SoftwareOptionType.SOT_STRING, "")
                Dim i As Integer
                ' Messages are read as Option1 through OptionN. A "?Clipboard" entry opens the
                ' clipboard image in a new window, any other non-empty entry is treated as a file
                ' path, and empty entries are skipped.
                For i = 1 To intMessageCount
                    oOption.OptionName = "Option" + CType(i, String)
                    oOption.loadSetting()
                    Dim strMessageLine As String = oOption.value
                    If strMessageLine <> "" Then
                        If strMessageLine.StartsWith("?Clipboard") Then
                            OpenNewFormAndOpenClipboard()
                        Else
                            OpenNewFormAndOpenFile(strMessageLine)
                        End If
                    End If
                Next
                ' Both setting sections are deleted after reading, so the same requests are not
                ' handled twice. A failed delete is ignored.
                Try
                    DeleteSetting(siMultiplexInfo.SoftwareName, siMultiplexInfo.SectionName)
                Catch exIgnore As Exception
                End Try
                Try
                    DeleteSetting(siMultiplexInfo.SoftwareName, "MultiplexConnecter")
                Catch exIgnore As Exception
                End Try
            End If


        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim i As Integer
        ' colFormMain is walked from index 1, and only this window's first entry is removed.
        For i = 1 To colFormMain.Count
            If colFormMain.Item(i) Is Me Then
                colFormMain.Remove(i)
                Exit For
            End If
        Next
        ' When the last window closes, the saved view mode is written if it changed and the whole
        ' application ends.
        If colFormMain.Count = 0 Then
            soLastMode.saveSettingInChanged()
            Application.Exit()
        End If
    End Sub

    Private Sub frmMain_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        blnMoved = True
    End Sub

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        blnMoved = True
    End Sub

    ''' <summary>
    ''' Builds the preset size items inside the View Size menu.
    ''' </summary>
    Private Sub createMenuSize()
        Dim i As Integer
        For i = 0 To 6
            MenuItem_SizePercent(i) = New MenuItem
            ' Each item is inserted at the current index of the input-percent item, which then
            ' moves down by one. So items 0 to 6 end up in order just above it, and the pixel
            ' items end up the same way above the input-size item.
            MenuItem_ViewSize.MenuItems.Add(MenuItem_InputPercent.Index, MenuItem_SizePercent(i))
            AddHandler MenuItem_SizePercent(i).Click, AddressOf MenuItem_SizePercent_Click
        Next
        For i = 0 To 6
            MenuItem_SizePixel(i) = New MenuItem
            MenuItem_ViewSize.MenuItems.Add(MenuItem_InputSize.Index, MenuItem_SizePixel(i))
            AddHandler MenuItem_SizePixel(i).Click, AddressOf MenuItem_SizePixel_Click
        Next
        refreshMenuSize()
    End Sub

    ''' <summary>
    ''' Updates the labels, visibility and shortcuts of the presets from the current options, then
    ''' refreshes the copy of the size menu in the context menu.
    ''' </summary>
    Private Sub refreshMenuSize()
        Dim i As Integer
        For i = 0 To 6
            ' If reading any option for one slot fails, only that slot keeps its old label or
            ' state, and the loop goes on.
            On Error Resume Next
            With MenuItem_SizePercent(i)
                .Text = CStr(soSizePercent(i).value) & "%"
                .Visible = soSizePercent_Enable(i).value
                ' Shortcuts rely on consecutive enum values: slot 2 gets Ctrl+F3, and the pixel
                ' slot 2 gets Ctrl+Shift+F3.
                .Shortcut = Shortcut.CtrlF1 + i
            End With
            On Error GoTo 0
        Next
        For i = 0 To 6
            On Error Resume Next
            With MenuItem_SizePixel(i)
                .Text = CStr(soSizePixelWidth(i).value) & " x " & CStr(soSizePixelHeight(i).value)
                .Visible = soSizePixel_Enable(i).value
                .Shortcut = Shortcut.CtrlShiftF1 + i
            End With
            On Error GoTo 0
        Next
        'コンテキストメニュー側
        If ContextMenu1.MenuItems.Item(2).Text = MenuItem_ViewSize.Text Then ContextMenu1.MenuItems.RemoveAt(2)
        ContextMenu1.MenuItems.Add(2, MenuItem_ViewSize.CloneMenu)
    End Sub

    ''' <summary>
    ''' Called after the options change. Setting blnMoved makes the next resize take a fresh anchor.
    ''' </summary>
    Public Sub refreshByOptions()
        refreshMenuSize()
        blnMoved = True
    End Sub

    Private Sub refreshTitle()
        If strFileName = "" Then Text = strAppTitle Else Text = strFileName & " - " & strAppTitle
    End Sub

    ''' <summary>
    ''' Shows bitmapFile at sizeView. The file bitmap is shown as is when the sizes match, and a
    ''' newly drawn scaled copy is shown otherwise.
    ''' </summary>
    Private Sub refreshView()
        Dim bitmapView As Bitmap

        If bitmapFile Is Nothing Then Exit Sub
        Dim sizeorig As Size = bitmapFile.Size
        ' A scaled copy shown before is released once another image takes its place.
        Dim imageOld As Image = picView.Image

        If sizeorig.Width = sizeView.Width And sizeorig.Height = sizeView.Height Then
            picView.Image = bitmapFile
        Else

            ' The copy starts as a default stretch to sizeView. It is then painted over with the
            ' interpolation mode chosen in soDrawIMode, while the copy stays at the target size.
            bitmapView = New Bitmap(bitmapFile, sizeView)
            Dim g As Graphics = Graphics.FromImage(bitmapView)
            Select Case soDrawIMode.value
                Case DrawIMode.DefaultMode
                    g.InterpolationMode = Drawing2D.InterpolationMode.Default
                Case DrawIMode.Bilinear
                    g.InterpolationMode = Drawing2D.InterpolationMode.Bilinear
                Case DrawIMode.Bicubic
                    g.InterpolationMode = Drawing2D.InterpolationMode.Bicubic
                Case DrawIMode.High
                    g.InterpolationMode = Drawing2D.InterpolationMode.High
                Case DrawIMode.HighQualityBilinear
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
                Case DrawIMode.HighQualityBicubic
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                Case DrawIMode.NearesNeighbor
                    g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                Case DrawIMode.Low
                    g.InterpolationMode = Drawing2D.InterpolationMode.Low
            End Select
            g.DrawImage(bitmapFile, 0, 0, sizeView.Width, sizeView.Height)
            g.Dispose()
            picView.Image = bitmapView
        End If
        ' bitmapFile is never disposed here, because the picture box may have been showing it
        ' directly.
        If Not imageOld Is Nothing AndAlso Not imageOld Is bitmapFile Then imageOld.Dispose()

    End Sub

    ''' <summary>
    ''' Scales the original size by a percentage. For example, 640 by 480 at 150 gives 960 by 720.
    ''' Odd products are rounded by the Integer conversion, so 333 at 50% gives 166.5 and becomes
    ''' 166.
    ''' </summary>
    Private Sub resizeMagnification(ByVal intPercent As Integer)
        If bitmapFile Is Nothing Then Exit Sub
        Dim sizeorig As Size = bitmapFile.Size
        sizeView = New Size(sizeorig.Width * intPercent / 100, sizeorig.Height * intPercent / 100)
    End Sub

    Private Sub resizePixelValue(ByVal intWidth As Integer, ByVal intHeight As Integer)
        If bitmapFile Is Nothing Then Exit Sub
        sizeView = New Size(intWidth, intHeight)
    End Sub

    Private Sub resizeOriginal()
        If bitmapFile Is Nothing Then Exit Sub
        sizeView = bitmapFile.Size
    End Sub

    ''' <summary>
    ''' Runs after refreshView. Depending on soOnSizeChange, it either fits the window to the
    ''' picture or scales the window by the same ratio as the picture.
    ''' </summary>
    Private Sub runOptionedActionOnSizeChange()
        Select Case soOnSizeChange.value
            Case OnSizeChangeAction.Attach
                AttachFrameSize()
            Case OnSizeChangeAction.ChangeWithKeepRate
                AttachFrameByRate()
        End Select
    End Sub

    ''' <summary>
    ''' Must run before sizeView changes and before refreshView, because it records the old picture
    ''' size and scroll position that AttachFrameByRate scales from.
    ''' </summary>
    Private Sub initOptionedActionOnSizeChange()
        Select Case soOnSizeChange.value
            Case OnSizeChangeAction.ChangeWithKeepRate
                sizePictureBeforeResize = New Size(picView.Width, picView.Height)
                pointAutoScrollPosition = New Point(0 - AutoScrollPosition.X, 0 - AutoScrollPosition.Y)
        End Select
    End Sub

    Private Sub AttachFrameSize()
        ' Only a normal window is resized. Maximized or minimized windows are left alone.
        If WindowState <> FormWindowState.Normal Then Exit Sub
        On Error Resume Next
        With Me
            ' In the normal mode, the width is held at 260 or more while the client size is set,
            ' and the limit is then lifted again. Errors from the resize are ignored.
            If vmtViewMode = ViewModeType.Normal Then .MinimumSize = New Size(260, 0)
            .ClientSize = picView.Size
            If vmtViewMode = ViewModeType.Normal Then .MinimumSize = New Size(0, 0)
        End With
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Scales the client size and scroll offset by the ratio between the new and old picture sizes.
    ''' For example, going from a 400 by 300 picture to 800 by 600 turns a 320 by 240 client into
    ''' 640 by 480 and a scroll offset of (50, 20) into (100, 40).
    ''' </summary>
    Private Sub AttachFrameByRate()
        If WindowState <> FormWindowState.Normal Then Exit Sub
        With Me
            ' Auto scrolling is turned off during the resize and turned back on afterwards, and
            ' only then is the scaled scroll offset applied.
            .AutoScroll = False

            Dim sizeTempRate As New Size(0, 0)
            Dim sngRateWidth As Single = picView.Width / sizePictureBeforeResize.Width
            Dim sngRateHeight As Single = picView.Height / sizePictureBeforeResize.Height
            sizeTempRate.Width = CType(.ClientSize.Width * sngRateWidth, Integer)
            sizeTempRate.Height = CType(.ClientSize.Height * sngRateHeight, Integer)
            pointAutoScrollPosition.X = CType(pointAutoScrollPosition.X * sngRateWidth, Integer)
            pointAutoScrollPosition.Y = CType(pointAutoScrollPosition.Y * sngRateHeight, Integer)

            Application.DoEvents()

            If vmtViewMode = ViewModeType.Normal Then .MinimumSize = New Size(260, 0)
            .ClientSize = sizeTempRate
            If vmtViewMode = ViewModeType.Normal Then .MinimumSize = New Size(0, 0)
            .AutoScroll = True
            Application.DoEvents()
            .AutoScrollPosition = pointAutoScrollPosition
            If .ClientSize.Height <= 0 Then AttachFrameSize() '解決できない場合に備える
        End With
    End Sub

    Private Sub CalculateFixedIfMoved()
        If blnMoved = True Then
            CalculateFixedWindowPoint()
        End If

    End Sub

    ''' <summary>
    ''' Records the screen point chosen by soFixPoint from the window bounds. For the centre, a
    ''' window at Left 100 with Width 301 gives 250.5, which the Integer field rounds to 250.
    ''' </summary>
    Private Sub CalculateFixedWindowPoint()
        With Me
            Select Case soFixPoint.value
                Case FixPointPosition.LeftTop
                    pointFix.X = .Left
                    pointFix.Y = .Top
                Case FixPointPosition.RightTop
                    pointFix.X = .Width + .Left
                    pointFix.Y = .Top
                Case FixPointPosition.Center
                    pointFix.X = (.Width / 2) + .Left
                    pointFix.Y = (.Height / 2) + .Top
                Case FixPointPosition.LeftBottom
                    pointFix.X = .Left
                    pointFix.Y = .Height + .Top
                Case FixPointPosition.RightBottom
                    pointFix.X = .Width + .Left
                    pointFix.Y = .Height + .Top
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Moves the window so that the soFixPoint corner or centre lands on pointFix again. For the
    ''' bottom-right, an anchor of (1000, 800) with a 300 by 200 window puts the top-left at (700,
    ''' 600). With NoFix, the window is not moved.
    ''' </summary>
    Private Sub AttachFixedWindowPoint()
        If WindowState <> FormWindowState.Normal Then Exit Sub
        Dim pointTop As New Point
        Dim boundView As Rectangle
        With Me
            pointTop.X = .Left
            pointTop.Y = .Top
            Select Case soFixPoint.value
                Case FixPointPosition.NoFix
                    Exit Sub
                Case FixPointPosition.LeftTop
                    pointTop.X = pointFix.X
                    pointTop.Y = pointFix.Y
                Case FixPointPosition.RightTop
                    pointTop.X = pointFix.X - .Width
                    pointTop.Y = pointFix.Y
                Case FixPointPosition.Center
                    pointTop.X = pointFix.X - (.Width / 2)
                    pointTop.Y = pointFix.Y - (.Height / 2)
                Case FixPointPosition.LeftBottom
                    pointTop.X = pointFix.X
                    pointTop.Y = pointFix.Y - .Height
                Case FixPointPosition.RightBottom
                    pointTop.X = pointFix.X - .Width
                    pointTop.Y = pointFix.Y - .Height
            End Select
            boundView = Screen.GetBounds(pointTop) 'スクリーンを取得
            ' The position is kept within the width and height of the screen that holds the new
            ' top-left point, so the window stays fully on it.
            If pointTop.X < 0 Then '左にはみ出してたら
                pointTop.X = 0
            ElseIf pointTop.X > boundView.Width - .Width Then
                pointTop.X = boundView.Width - .Width
            End If
            If pointTop.Y < 0 Then '上にはみ出してたら
                pointTop.Y = 0
            ElseIf pointTop.Y > boundView.Height - .Height Then
                pointTop.Y = boundView.Height - .Height
            End If
            .SetDesktopLocation(pointTop.X, pointTop.Y)
            Application.DoEvents()
            ' Clearing the flag after the move and the pending events means the program's own
            ' repositioning does not count as a user move.
            blnMoved = False
        End With
    End Sub

    Private Sub picView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picView.MouseDown
        If (e.Button And MouseButtons.Right) <> 0 Then
            ' pointView stores the press point together with twice the scroll value. The scroll
            ' getter is negative, so doubling it cancels the sign during panning.
            pointForm = New Point(0 - e.X, 0 - e.Y)
            pointView = New Point(0 - e.X - (AutoScrollPosition.X * 2), 0 - e.Y - (AutoScrollPosition.Y * 2))
        End If
        ' Without Shift, any button press in the borderless mode hands the window to
        ' NoTitleFormMove.StartMove to be dragged.
        If vmtViewMode = ViewModeType.NoTitleFrame And blnShift = False Then
            Dim oMove As New NoTitleFormMove
            oMove.StartMove(Me)
        End If
    End Sub

    Private Sub picView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picView.MouseMove
        Select Case vmtViewMode
            Case ViewModeType.Normal
                If e.Button = MouseButtons.Right Then
                    ' Right-drag panning sets the scroll position to its value at the press plus
                    ' the mouse travel over the picture. Starting at 100, a press at x 50 and a
                    ' move to x 40 gives 90.
                    AutoScrollPosition = New Point(AutoScrollPosition.X + pointView.X + e.X, AutoScrollPosition.Y + pointView.Y + e.Y)
                End If
            Case ViewModeType.NoTitleFrame
                If e.Button = MouseButtons.Right AndAlso blnShift = True Then
                    AutoScrollPosition = New Point(AutoScrollPosition.X + pointView.X + e.X, AutoScrollPosition.Y + pointView.Y + e.Y)
                End If
        End Select
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Shift = True Then blnShift = True
    End Sub

    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Shift is set on KeyDown and taken again from each KeyUp, so releasing Shift clears it.
        blnShift = e.Shift
    End Sub

    Private Sub initFileDialogs()
        With OpenFileDialog1
            .Filter = "全てのファイル(*.*)|*.*|全ての画像ファイル|*.bmp;*.dib;*.jpg;*.jpeg;*.jfif;*.jpe;*.png;*.gif;*.tiff;*.tif|ビットマップ イメージ(*.BMP, *.DIB, *.RLE)|*.bmp;*.DIB;*.RLE|JPEG イメージ(*.JPG, *.JPEG, *.JFIF, *.JPE)|*.jpg;*.jpeg;*.jfif;*.jpe|GIF イメージ(*.GIF)|*.gif|PNG イメージ(*.PNG)|*.png|TIFF イメージ(*.TIF, *.TIFF)|*.tif;*.tiff"
            ' Filter index 2 makes the all-images filter the default. Multiselect lets one choice
            ' open several windows.
            .FilterIndex = 2
            .CheckFileExists = True
            .Multiselect = True
        End With
        With SaveFileDialog1
            ' The order of these filters is the order the FilterIndex cases in
            ' MenuItem_SaveAsFile_Click depend on.
            .Filter = "ビットマップ イメージ(*.BMP)|*.BMP|JPEG イメージ(*.JPG;*.JPEG)|*.JPG;*.JPEG|GIF イメージ(*.GIF)|*.GIF|PNG イメージ(*.PNG)|*.PNG|TIFF イメージ(*.TIF, *.TIFF)|*.TIF;*.TIFF|アイコン(*.ICO)|*.ICO"
            .AddExtension = True
            .OverwritePrompt = True
        End With
    End Sub

    Public Sub ShowGifMsgbox()
        MsgBox("特許問題により現在、GIFファイルの読込・保存が出来ません" & vbCrLf & "Unisys のLZW圧縮技術に関する特許の失効まで（2004年7月予）お待ちください", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Loads an image file into this window and runs the usual resize order. A file that cannot be
    ''' read only shows a message and leaves the current image in place.
    ''' </summary>
    Public Sub OpenFile(ByVal strThisFilePath As String)
        Dim strExt As String = System.IO.Path.GetExtension(strThisFilePath)
        ' The extension is compared only as all lower case or all upper case. In those cases the
        ' message is shown and nothing is loaded.
        If strExt = ".gif" Or strExt = ".GIF" Then ShowGifMsgbox() : Exit Sub
        Try
            ' The file stays locked while bitmapFile refers to this Bitmap; the one it replaces is released.
            Dim bitmapOpened As New Bitmap(strThisFilePath)
            If Not bitmapFile Is Nothing Then bitmapFile.Dispose()
            bitmapFile = bitmapOpened
            strFileName = System.IO.Path.GetFileName(strThisFilePath)
            ' The anchor is taken before any size change, so the window can be put back on it
            ' afterwards.
            CalculateFixedIfMoved()
            If soOnOpen_OriginalSize.value = True Then resizeOriginal()
            refreshView()
            If soOnOpen_Attach.value = True Then AttachFrameSize()
            refreshTitle()
            AttachFixedWindowPoint()
            blnFileOpened = True
        Catch ex As Exception
            MsgBox(strThisFilePath & vbCrLf & vbCrLf & "ファイルを表示できません" & vbCrLf & "ファイル形式が対応しているか？など再度確認してください", MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the clipboard bitmap in this window, using the same steps as OpenFile. If there is no
    ''' bitmap or any step fails, nothing visible happens.
    ''' </summary>
    Public Sub OpenClipboard()
        Try
            Dim IData As IDataObject = Clipboard.GetDataObject()
            Dim objBitmapData As Object = IData.GetData(DataFormats.Bitmap)
            If Not objBitmapData Is Nothing Then
                If Not bitmapFile Is Nothing Then bitmapFile.Dispose()
                bitmapFile = CType(objBitmapData, Bitmap)
                strFileName = "未保存の画像"
                CalculateFixedIfMoved()
                If soOnOpen_OriginalSize.value = True Then resizeOriginal()
                refreshView()
                If soOnOpen_Attach.value = True Then AttachFrameSize()
                refreshTitle()
                AttachFixedWindowPoint()
                blnFileOpened = True
            End If
        Catch exIgnore As Exception
        End Try
    End Sub

    Public Sub CopyToClipboard()
        If bitmapFile Is Nothing Then
        Else
            ' Copies the displayed, possibly scaled, image rather than the original. The second
            ' argument asks for the data to remain after the program exits.
            Clipboard.SetDataObject(picView.Image, True)
        End If
    End Sub

    Private Sub MenuItem_Quit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Quit.Click, PMenuItem_Quit.Click
        Me.Close()
    End Sub

    Private Sub MenuItem_OpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_OpenFile.Click, cMenuItem_Open.Click
        With OpenFileDialog1
            If .ShowDialog = DialogResult.OK Then
                Dim strFileName As String
                Dim intCounter As Integer = 0
                ' The first file goes into this window unless the new-window option is on and an
                ' image is already shown. Every other file gets its own window, so with three
                ' files and the option off, two new windows open.
                For Each strFileName In .FileNames
                    If (soOnOpen_NewWindow.value = False Or blnFileOpened = False) And intCounter = 0 Then
                        OpenFile(strFileName)
                    Else
                        OpenNewFormAndOpenFile(strFileName)
                    End If
                    intCounter += 1
                Next
            End If
        End With
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        Select Case vmtViewMode
            Case ViewModeType.Normal
                CMenuItem_ViewMode.Text = "タイトルと枠を非表示(&T)"
            Case ViewModeType.NoTitleFrame
                CMenuItem_ViewMode.Text = "タイトルと枠を表示(&T)"
        End Select
        ' The see-through item is offered only when the option is on, the window is borderless,
        ' and Windows is NT-based with a major version of 5 or more.
        cMenuItem_ClearWindow.Visible = soClearWindow.value And (vmtViewMode = ViewModeType.NoTitleFrame) And (Environment.OSVersion.Platform = PlatformID.Win32NT And Environment.OSVersion.Version.Major >= 5)
        cMenuItem_ClearWindow.Checked = Me.Opacity < 1
    End Sub

    Private Sub CMenuItem_ViewMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMenuItem_ViewMode.Click, MenuItem_Title.Click
        CalculateFixedIfMoved()
        ' The scroll offset is saved as a positive value and the client size is kept, so the
        ' picture area and the scroll position survive the change of border and menu.
        Dim ptScroll As New Point(0 - AutoScrollPosition.X, 0 - AutoScrollPosition.Y)
        Me.AutoScroll = False
        Dim sizeClient As System.Drawing.Size = Me.ClientSize
        Select Case vmtViewMode
            Case ViewModeType.Normal
                vmtViewMode = ViewModeType.NoTitleFrame
                Menu = Nothing
                FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Case ViewModeType.NoTitleFrame
                vmtViewMode = ViewModeType.Normal
                Menu = MainMenu1
                FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                ' Going back to the framed mode always makes the window fully opaque again.
                Opacity = 1
        End Select
        soLastMode.value = vmtViewMode
        Me.ClientSize = sizeClient
        Me.AutoScroll = True
        AutoScrollPosition = ptScroll
        AttachFixedWindowPoint()
    End Sub

    Private Sub MenuItem_OriginalSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_OriginalSize.Click
        initOptionedActionOnSizeChange()
        CalculateFixedIfMoved()
        resizeOriginal()
        refreshView()
        runOptionedActionOnSizeChange()
        AttachFixedWindowPoint()
    End Sub

    Private Sub MenuItem_Version_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Version.Click
        Dim fv As New frmVersion
        fv.ShowDialog()
    End Sub

    Private Sub MenuItem_SizePercent_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 0 To 6
            ' The clicked item is matched to its option slot by its text. Every slot whose label
            ' matches runs the full resize sequence.
            If sender.text = soSizePercent(i).value & "%" Then
                initOptionedActionOnSizeChange()
                CalculateFixedIfMoved()
                resizeMagnification(soSizePercent(i).value)
                refreshView()
                runOptionedActionOnSizeChange()
                AttachFixedWindowPoint()
            End If
        Next
    End Sub

    Private Sub MenuItem_SizePixel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 0 To 6
            If sender.text = soSizePixelWidth(i).value & " x " & soSizePixelHeight(i).value Then
                initOptionedActionOnSizeChange()
                CalculateFixedIfMoved()
                resizePixelValue(soSizePixelWidth(i).value, soSizePixelHeight(i).value)
                refreshView()
                runOptionedActionOnSizeChange()
                AttachFixedWindowPoint()
            End If
        Next
    End Sub

    Private Sub MenuItem_Option_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Option.Click
        Dim fo As New frmOption
        fo.ShowDialog()
    End Sub

    Private Sub MenuItem_NewWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_NewWindow.Click
        OpenNewForm()
    End Sub

    Private Sub MenuItem_AttachFrameSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_AttachFrameSize.Click, cMenuItem_AttachFrame.Click
        CalculateFixedIfMoved()
        AttachFrameSize()
        AttachFixedWindowPoint()
    End Sub

    Private Sub MenuItem_CloseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_CloseAll.Click
        Application.Exit()
    End Sub

    Private Sub MenuItem_SaveAsFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_SaveAsFile.Click, cMenuItem_SaveAsFile.Click
        With SaveFileDialog1
            .FileName = System.IO.Path.GetFileNameWithoutExtension(strFileName)
            If .ShowDialog = DialogResult.OK Then
                Dim bitmapSave As Bitmap = New Bitmap(picView.Image)
                ' FilterIndex counts from 1: 2 is JPEG, 3 only shows the GIF message, 4 is PNG, 5
                ' is TIFF, 6 is an icon, and anything else, including 1, is saved as BMP.
                Select Case .FilterIndex
                    Case 2
                        bitmapSave.Save(.FileName, Imaging.ImageFormat.Jpeg)
                    Case 3
                        ShowGifMsgbox()
                    Case 4
                        bitmapSave.Save(.FileName, Imaging.ImageFormat.Png)
                    Case 5
                        bitmapSave.Save(.FileName, Imaging.ImageFormat.Tiff)
                    Case 6
                        ' And binds tighter than Or here, so the save is refused unless the image
                        ' is square and its width is 16, 24, 32 or 48. A 32 by 32 image passes,
                        ' while 32 by 48 or 20 by 20 does not.
                        If bitmapSave.Width <> bitmapSave.Height Or bitmapSave.Width <> 16 And bitmapSave.Width <> 24 And bitmapSave.Width <> 32 And bitmapSave.Width <> 48 Then
                            MsgBox("アイコン形式でファイルを保存できるのは、16, 24, 32, 48ピクセルの正方形画像です", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        Dim cIcon As New ClassicIcon
                        Dim dcIconData As New ClassicIcon.ICONDATA
                        cIcon.NewIcon(ClassicIcon.ICONTYPE.Col_FULL, bitmapSave.Width, bitmapSave.Height, dcIconData)
                        Dim ix, iy As Integer
                        Dim clrWork As Color
                        ' Each pixel's red, green and blue values are copied into the icon data.
                        ' Alpha is not carried over.
                        For ix = 0 To bitmapSave.Width - 1
                            For iy = 0 To bitmapSave.Height - 1
                                clrWork = bitmapSave.GetPixel(ix, iy)
                                dcIconData.Data(ix, iy).Color = RGB(clrWork.R, clrWork.G, clrWork.B)
                            Next
                        Next
                        cIcon.SaveIcon(.FileName, dcIconData)

                    Case Else
                        bitmapSave.Save(.FileName, Imaging.ImageFormat.Bmp)
                End Select
            End If
        End With
    End Sub

    Private Sub cMenuItem_Mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuItem_Mini.Click
        On Error Resume Next
        Me.WindowState = FormWindowState.Minimized
        On Error GoTo 0
    End Sub

    Private Sub frmMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        ' Only file drops are accepted. Other dragged data shows the no-drop cursor.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then '形式を確認
            e.Effect = DragDropEffects.Copy '可
        Else
            e.Effect = DragDropEffects.None '不可
        End If
    End Sub

    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        Dim strArry() As String = e.Data.GetData(DataFormats.FileDrop, False)
        Dim strFile As String
        Dim i As Integer = 0
        For Each strFile In strArry
            ' Dropped files follow the same rule as the open dialog: the first file may reuse this
            ' window, and the rest open in new windows.
            If (soOnOpen_NewWindow.value = False Or blnFileOpened = False) And i = 0 Then
                OpenFile(strFile)
            Else
                OpenNewFormAndOpenFile(strFile)
            End If
            i += 1
        Next
    End Sub

    Private Sub cMenuItem_ClearWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuItem_ClearWindow.Click
        If Me.Opacity < 1 Then
            Me.Opacity = 1
        Else
            ' The option is a percentage, so 70 gives an opacity of 0.7. Clicking again restores
            ' full opacity.
            Me.Opacity = soClearWindowOpacity.value / 100
        End If
        cMenuItem_ClearWindow.Checked = Not cMenuItem_ClearWindow.Checked
    End Sub

    Private Sub MenuItem_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Copy.Click, cMenuItem_Copy.Click
        CopyToClipboard()
    End Sub

    Private Sub MenuItem_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Paste.Click, cMenuItem_Paste.Click
        OpenClipboard()
    End Sub

    Private Sub MenuItem_InputPercent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_InputPercent.Click
        Dim fp As New frmPercentSize
        If fp.ShowDialog(Me) = DialogResult.OK Then
            Dim iPercentSize As Integer = fp.PercentSize
            initOptionedActionOnSizeChange()
            CalculateFixedIfMoved()
            resizeMagnification(iPercentSize)
            refreshView()
            runOptionedActionOnSizeChange()
            AttachFixedWindowPoint()
        End If
    End Sub

    Private Sub MenuItem_InputSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_InputSize.Click
        Dim fp As New frmPixelSize
        ' The dialog starts with the current display size.
        fp.PixelSize = sizeView
        If fp.ShowDialog(Me) = DialogResult.OK Then
            Dim sizePixel As Size = fp.PixelSize
            initOptionedActionOnSizeChange()
            CalculateFixedIfMoved()
            resizePixelValue(sizePixel.Width, sizePixel.Height)
            refreshView()
            runOptionedActionOnSizeChange()
            AttachFixedWindowPoint()
        End If
    End Sub

    Private Sub MenuItem_Edit_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Edit.Popup, cMenuItem_Edit.Popup
        ' Paste depends on CanPaste. Copy, tile copy and save need a loaded image, and the context
        ' menu copies mirror the main menu items.
        MenuItem_Paste.Enabled = CanPaste()
        cMenuItem_Paste.Enabled = MenuItem_Paste.Enabled
        MenuItem_Copy.Enabled = Not (bitmapFile Is Nothing)
        cMenuItem_Copy.Enabled = MenuItem_Copy.Enabled
        MenuItem_TileCopy.Enabled = MenuItem_Copy.Enabled
        cMenuItem_TileCopy.Enabled = MenuItem_Copy.Enabled
        cMenuItem_SaveAsFile.Enabled = MenuItem_Copy.Enabled
    End Sub

    Private Sub MenuItem_File_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_File.Popup
        MenuItem_SaveAsFile.Enabled = Not (bitmapFile Is Nothing)
    End Sub

    Private Sub MenuItem_OnlineHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_OnlineHelp.Click
        ' Hands the help address to the shell, which opens it with the program registered for it.
        System.Diagnostics.Process.Start("http://www.viewer-help.example/Onlinehelp/FrontViewer3/")
    End Sub

    Private Sub MenuItem_TileCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_TileCopy.Click, cMenuItem_TileCopy.Click
        Dim fTile As New frmTileCopy
        If fTile.ShowDialog(Me) = DialogResult.OK Then

            Dim intCountVertical As Integer = fTile.countV
            Dim intCountHorizon As Integer = fTile.countH

            ' The output is the view size times the tile counts. For example, a 200 by 100 view
            ' with 2 across and 3 down gives 400 by 300.
            Dim sizeWork As Size = New Size(picView.Width * intCountHorizon, picView.Height * intCountVertical)
            Dim bitmapWork As Bitmap = New Bitmap(picView.Image, sizeWork)
            Dim g As Graphics = Graphics.FromImage(bitmapWork)

            Dim iHorizon, iVertical As Integer
            For iHorizon = 0 To intCountHorizon - 1
                For iVertical = 0 To intCountVertical - 1
                    ' Each cell is filled with the original image drawn at sizeView. These tiles
                    ' cover the stretched copy the work bitmap was created from.
                    g.DrawImage(bitmapFile, iHorizon * picView.Width, iVertical * picView.Height, sizeView.Width, sizeView.Height)
                Next
            Next
            g.Dispose()
            Clipboard.SetDataObject(bitmapWork)

        End If
    End Sub

End Class
