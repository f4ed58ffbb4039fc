Imports System.IO
Imports System.Reflection

''' <summary>
''' What one viewer window does, run through its menus and dialogs.
''' </summary>
Public Class ViewerTests
    Inherits WindowTests

    <Fact>
    Public Sub OpenFileShowsPicturesAndRefusesGifAndUnreadableFiles()
        Dim f As frmMain = OpenNewForm()
        ' moving.gif is never written; the test only requires that the message shown mentions GIF.
        Assert.Contains("GIF", MessageShownBy(Sub() f.OpenFile(Path.Combine(TempFolder, "moving.gif"))))

        Dim strBroken As String = Path.Combine(TempFolder, "broken.png")
        IO.File.WriteAllText(strBroken, "not a picture")
        Assert.Contains("ファイルを表示できません", MessageShownBy(Sub() f.OpenFile(strBroken)))
        ' A failed open leaves no picture and the bare title.
        Assert.Null(f.picView.Image)
        Assert.Equal("FrontViewer3", f.Text)

        f.OpenFile(MakePicture("shown.png", 300, 200))
        ' The window manager applies the new size late, so the test waits up to five seconds for
        ' the client area to match the 300 by 200 picture.
        Settle(Function() f.ClientSize = New Size(300, 200))
        Assert.Equal("shown.png - FrontViewer3", f.Text)
        Assert.Equal(New Size(300, 200), f.picView.Size)
        Assert.Equal(New Size(300, 200), f.ClientSize)
    End Sub

    <Fact>
    Public Sub DroppedFilesOpenHereAndInNewWindows()
        Dim f As frmMain = OpenNewForm()
        Dim data As New DataObject(DataFormats.FileDrop, New String() {MakePicture("drop1.png", 20, 20), MakePicture("drop2.png", 20, 20)})
        ' OnDragDrop is called through reflection so no real drag is needed. The first dropped
        ' file opens here and the second in colFormMain(2), since the collection is 1-based.
        Dim onDragDrop As MethodInfo = GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance)
        onDragDrop.Invoke(f, {New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        Assert.Equal("drop1.png - FrontViewer3", f.Text)
        Assert.Equal(2, colFormMain.Count)
        Assert.Equal("drop2.png - FrontViewer3", CType(colFormMain(2), frmMain).Text)
    End Sub

    ''' <summary>
    ''' Saves the open picture through the Save As dialog with the given filter. It answers the file
    ''' dialog with its accept button and returns the text of any message box shown after it, or
    ''' Nothing.
    ''' </summary>
    Private Function SaveThroughDialog(ByVal f As frmMain, ByVal intFilterIndex As Integer) As String
        Dim strMessage As String = Nothing
        Dim tMessage As Timer = Nothing
        f.SaveFileDialog1.InitialDirectory = TempFolder
        ' Filter 1 writes BMP, 4 writes PNG and 6 writes ICO, while 3 asks for GIF, which is
        ' refused. The file keeps the picture's name with an upper-case extension.
        f.SaveFileDialog1.FilterIndex = intFilterIndex
        WhenDialogOpens(Sub(d)
                            ' Armed only once the file dialog is up, so it catches a message box
                            ' raised by the save itself.
                            tMessage = WhenDialogOpens(Sub(m)
                                                           strMessage = MessageText(m)
                                                           m.Close()
                                                       End Sub)
                            d.AcceptButton.PerformClick()
                        End Sub)
        f.MenuItem_SaveAsFile.PerformClick()
        tMessage.Stop()
        Return strMessage
    End Function

    ''' <summary>
    ''' Reads the file's bytes: under Mono the program's unreleased Bitmap keeps the saved path from
    ''' being opened again by name.
    ''' </summary>
    Private Function ReadPicture(ByVal strName As String) As Bitmap
        Return New Bitmap(New MemoryStream(IO.File.ReadAllBytes(Path.Combine(TempFolder, strName))))
    End Function

    <Fact>
    Public Sub SaveAsWritesBmpPngAndSquareIcons()
        Dim f As frmMain = OpenNewForm()
        f.OpenFile(MakePicture("saved.png", 32, 32))
        Assert.Null(SaveThroughDialog(f, 1))
        Using bmp As Bitmap = ReadPicture("saved.BMP")
            ' MakePicture paints x 16 and above blue on a 32-wide picture, so pixel (31, 0) checks
            ' the right half.
            Assert.Equal(Color.Blue.ToArgb, bmp.GetPixel(31, 0).ToArgb)
        End Using
        SaveThroughDialog(f, 4)
        Using bmp As Bitmap = ReadPicture("saved.PNG")
            Assert.Equal(New Size(32, 32), bmp.Size)
        End Using
        SaveThroughDialog(f, 6)
        Using ico As New Icon(New MemoryStream(IO.File.ReadAllBytes(Path.Combine(TempFolder, "saved.ICO")))), bmp As Bitmap = ico.ToBitmap()
            Assert.Equal(New Size(32, 32), bmp.Size)
            ' Red at the bottom left and blue at the top right show that the icon kept both halves
            ' and the row order.
            Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(0, 31).ToArgb)
            Assert.Equal(Color.Blue.ToArgb, bmp.GetPixel(31, 0).ToArgb)
        End Using

        f.OpenFile(MakePicture("wide.png", 48, 32))
        ' 48 by 32 is not square, so the icon save is refused with a message and writes no file.
        Assert.Contains("正方形", SaveThroughDialog(f, 6))
        Assert.False(IO.File.Exists(Path.Combine(TempFolder, "wide.ICO")))
        Assert.Contains("GIF", SaveThroughDialog(f, 3))
    End Sub

    Private Sub Popup(ByVal menu As MenuItem)
        ' Raising OnPopup runs the menu's popup handler, which sets the Enabled states, without
        ' opening the menu.
        GetType(MenuItem).GetMethod("OnPopup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub EditMenuFollowsTheOpenPictureAndTileCopyAsksForCounts()
        Dim f As frmMain = OpenNewForm()
        Popup(f.MenuItem_Edit)
        Assert.False(f.MenuItem_Copy.Enabled)
        Assert.False(f.MenuItem_TileCopy.Enabled)
        ' Paste follows whatever the machine's clipboard holds, so the expected value comes from
        ' CanPaste.
        Assert.Equal(CanPaste(), f.MenuItem_Paste.Enabled)
        f.OpenFile(MakePicture("edit.png", 20, 10))
        Popup(f.MenuItem_Edit)
        Assert.True(f.MenuItem_Copy.Enabled)
        Assert.True(f.cMenuItem_TileCopy.Enabled)

        Dim blnAsked As Boolean = False
        ' Answers the tile dialog with 3 across and 2 down; the test only checks that this was the
        ' dialog that asked.
        WhenDialogOpens(Sub(d)
                            blnAsked = TypeOf d Is frmTileCopy
                            CType(d, frmTileCopy).countH = 3
                            CType(d, frmTileCopy).countV = 2
                            d.AcceptButton.PerformClick()
                        End Sub)
        f.MenuItem_TileCopy.PerformClick()
        Assert.True(blnAsked)
    End Sub

    <Fact>
    Public Sub ViewSizePresetsAndDialogsScaleThePicture()
        Dim f As frmMain = OpenNewForm()
        f.OpenFile(MakePicture("size.png", 200, 100))
        ' Preset 1 is 50 percent by default, so 200 by 100 becomes 100 by 50; pixel preset 3 is
        ' 320 by 240.
        f.MenuItem_SizePercent(1).PerformClick()
        Assert.Equal(New Size(100, 50), f.picView.Size)
        f.MenuItem_SizePixel(3).PerformClick()
        Assert.Equal(New Size(320, 240), f.picView.Size)
        Settle(Function() f.ClientSize = New Size(320, 240))
        Assert.Equal(New Size(320, 240), f.ClientSize)
        WhenDialogOpens(Sub(d)
                            ' 150 percent of 200 by 100 gives 300 by 150.
                            CType(d, frmPercentSize).PercentSize = 150
                            d.AcceptButton.PerformClick()
                        End Sub)
        f.MenuItem_InputPercent.PerformClick()
        Assert.Equal(New Size(300, 150), f.picView.Size)
        WhenDialogOpens(Sub(d)
                            CType(d, frmPixelSize).PixelSize = New Size(64, 48)
                            d.AcceptButton.PerformClick()
                        End Sub)
        f.MenuItem_InputSize.PerformClick()
        Assert.Equal(New Size(64, 48), f.picView.Size)
        ' Original size returns to the file's 200 by 100, whatever scale came before.
        f.MenuItem_OriginalSize.PerformClick()
        Assert.Equal(New Size(200, 100), f.picView.Size)
    End Sub

    <Fact>
    Public Sub FitWindowToPicture()
        Dim f As frmMain = OpenNewForm()
        f.OpenFile(MakePicture("fit.png", 300, 200))
        Settle()
        ' The client area is first enlarged past the picture, so fitting has to shrink it back to
        ' 300 by 200.
        f.ClientSize = New Size(400, 350)
        Settle()
        f.MenuItem_AttachFrameSize.PerformClick()
        Settle(Function() f.ClientSize = New Size(300, 200))
        Assert.Equal(New Size(300, 200), f.ClientSize)
    End Sub

    <Fact>
    Public Sub TitleAndFrameToggleAndTheModeIsKept()
        Dim f As frmMain = OpenNewForm()
        ' Hiding the title drops the menu and border and records the frameless mode in soLastMode
        ' at once.
        f.MenuItem_Title.PerformClick()
        Assert.Null(f.Menu)
        Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
        Assert.Equal(frmMain.ViewModeType.NoTitleFrame, CType(soLastMode.value, frmMain.ViewModeType))
        ' A press on the picture moves the frameless window with the cursor.
        Settle()
        Dim pointWindow As Point = f.Location
        ' The press is at 10, 10 inside the picture. After the cursor moves by 40, 30, the window
        ' keeps that point under it, so the window also moves by 40, 30.
        Cursor.Position = f.PointToScreen(New Point(10, 10))
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.picView, {New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
        Cursor.Position += New Size(40, 30)
        Settle(Function() f.Location <> pointWindow)
        Assert.Equal(pointWindow + New Size(40, 30), f.Location)
        ' The context menu's view-mode item restores the main menu, the sizable border and the
        ' Normal mode.
        f.CMenuItem_ViewMode.PerformClick()
        Assert.Same(f.MainMenu1, f.Menu)
        Assert.Equal(FormBorderStyle.Sizable, f.FormBorderStyle)
        Assert.Equal(frmMain.ViewModeType.Normal, CType(soLastMode.value, frmMain.ViewModeType))
    End Sub

    <Fact>
    Public Sub TranslucencyTogglesWithTheOptionPercentAndMinimize()
        Dim f As frmMain = OpenNewForm()
        f.cMenuItem_ClearWindow.PerformClick()
        ' The default of 50 percent gives 0.5, and the opacity is compared to two decimal places.
        Assert.Equal(0.5, f.Opacity, 2)
        f.cMenuItem_ClearWindow.PerformClick()
        Assert.Equal(1.0, f.Opacity, 2)
        f.cMenuItem_Mini.PerformClick()
        Settle(Function() f.WindowState = FormWindowState.Minimized)
        Assert.Equal(FormWindowState.Minimized, f.WindowState)
    End Sub

    <Fact>
    Public Sub NewWindowQuitAndTheLastCloseSavesTheViewMode()
        Dim f As frmMain = OpenNewForm()
        f.MenuItem_NewWindow.PerformClick()
        Assert.Equal(2, colFormMain.Count)
        ' Quit on the second window removes it from colFormMain, leaving the first.
        CType(colFormMain(2), frmMain).MenuItem_Quit.PerformClick()
        Assert.Equal(1, colFormMain.Count)
        f.MenuItem_Title.PerformClick()
        Try
            ' Closing the last window stores the mode it was in, here the frameless mode, as "1".
            f.PMenuItem_Quit.PerformClick()
            Assert.Equal(0, colFormMain.Count)
            Assert.Equal("1", GetSetting("FrontViewer3", "Options", "LastMode", ""))
        Finally
            ' Restored and written back so that later starts of the program do not come up
            ' frameless.
            soLastMode.value = frmMain.ViewModeType.Normal
            soLastMode.saveSettingInChanged()
        End Try
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTheVersion()
        Dim f As frmMain = OpenNewForm()
        Dim strVersion As String = Nothing
        WhenDialogOpens(Sub(d)
                            strVersion = CType(d, frmVersion).lblVersion.Text
                            d.Close()
                        End Sub)
        f.MenuItem_Version.PerformClick()
        ' frmVersion prints the assembly version after its label, so the full version string
        ' appears in it.
        Assert.Contains(GetType(frmMain).Assembly.GetName().Version.ToString(), strVersion)
    End Sub

    <Fact>
    Public Sub ResizingKeepsTheChosenCornerInPlace()
        ' Set before the window opens; Finally puts the default LeftTop back for later tests.
        soFixPoint.value = FixPointPosition.RightBottom
        Try
            Dim f As frmMain = OpenNewForm()
            f.OpenFile(MakePicture("corner.png", 300, 200))
            Settle()
            f.Location = New Point(400, 300)
            Settle()
            Dim pointCorner As New Point(f.Right, f.Bottom)
            ' Preset 4 is 200 percent, so 300 by 200 doubles to 600 by 400 while the right-bottom
            ' corner stays put.
            f.MenuItem_SizePercent(4).PerformClick()
            Settle(Function() f.ClientSize = New Size(600, 400) AndAlso pointCorner = New Point(f.Right, f.Bottom))
            Assert.Equal(New Size(600, 400), f.ClientSize)
            Assert.Equal(pointCorner, New Point(f.Right, f.Bottom))
        Finally
            soFixPoint.value = FixPointPosition.LeftTop
        End Try
    End Sub

End Class
