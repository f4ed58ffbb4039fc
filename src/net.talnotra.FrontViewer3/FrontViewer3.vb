Imports net.talnotra.StandardSoftware

''' <summary>
''' 起動処理と、全てのウィンドウで共有するオプション
''' </summary>
Module FrontViewer3

    ''' <summary>
    ''' Kept as an integer in soStartUpViewMode, whose default is LastMode.
    ''' </summary>
    Public Enum StartUpViewMode As Integer
        LastMode = 0
        Normal = 1
        NoTitleFrame = 2
    End Enum

    ''' <summary>
    ''' Stored as the index of the checked radio in frmOption, so the order must match its texts.
    ''' </summary>
    Public Enum DrawIMode As Integer
        DefaultMode = 0
        Bilinear = 1
        Bicubic = 2
        High = 3
        HighQualityBilinear = 4
        HighQualityBicubic = 5
        Low = 6
        NearesNeighbor = 7
    End Enum

    ''' <summary>
    ''' Kept in soFixPoint; with RightBottom, a window that grows keeps its right and bottom edges
    ''' where they were.
    ''' </summary>
    Public Enum FixPointPosition As Integer
        LeftTop = 0
        RightTop = 1
        Center = 2
        LeftBottom = 3
        RightBottom = 4
        NoFix = 5
    End Enum

    Public Enum OnSizeChangeAction As Integer
        Attach = 0
        ChangeWithKeepRate = 1
        NoChange = 2
    End Enum

    ''' <summary>
    ''' Every option below is registered under this one name, and the stored values appear under the
    ''' "Options" section of "FrontViewer3", as GetSetting reads them in the tests.
    ''' </summary>
    Private siOptions As New SoftwareInfo("FrontViewer3")
    ''' <summary>
    ''' Set only at the end of initOptions, so the option objects are created once per process.
    ''' </summary>
    Private blnInitedOptions As Boolean = False

    Public soLastMode As SoftwareOption
    Public soStartUpViewMode As SoftwareOption
    Public soDrawIMode As SoftwareOption
    Public soOnSizeChange As SoftwareOption
    Public soFixPoint As SoftwareOption
    Public soOnOpen_Attach As SoftwareOption
    Public soOnOpen_OriginalSize As SoftwareOption
    Public soOnOpen_NewWindow As SoftwareOption
    Public soClearWindow As SoftwareOption
    ''' <summary>
    ''' Percent, so 50 gives an opacity of 0.5.
    ''' </summary>
    Public soClearWindowOpacity As SoftwareOption
    Public soAutoClipboard As SoftwareOption
    Public soAutoPicture As SoftwareOption
    Public soAutoPicture_File As SoftwareOption
    ''' <summary>
    ''' Each array has upper bound 6, so it has seven slots. The loop in initOptions fills them and
    ''' stores each one with the slot number appended to its name.
    ''' </summary>
    Public soSizePercent(6) As SoftwareOption
    Public soSizePercent_Enable(6) As SoftwareOption
    Public soSizePixelWidth(6) As SoftwareOption
    Public soSizePixelHeight(6) As SoftwareOption
    Public soSizePixel_Enable(6) As SoftwareOption

    ''' <summary>
    ''' 開いている frmMain（1 から始まる）
    ''' </summary>
    Public colFormMain As New Collection

    ''' <summary>
    ''' Creates the option objects with their defaults. Returns True only the first time in a
    ''' process, so that only the first caller loads the stored values.
    ''' </summary>
    Public Function initOptions() As Boolean
        If blnInitedOptions Then Return False
        ' Slot i of the three tables gives one preset: for i = 3, that is 150 percent and 320 by
        ' 240 pixels. Each table needs seven entries for the loop below.
        Dim intPercent() As Integer = {25, 50, 75, 150, 200, 300, 400}
        Dim intWidth() As Integer = {16, 32, 48, 320, 640, 800, 1024}
        Dim intHeight() As Integer = {16, 32, 48, 240, 480, 600, 768}
        soLastMode = New SoftwareOption(siOptions, "LastMode", SoftwareOption.SoftwareOptionType.SOT_INTEGER, frmMain.ViewModeType.Normal)
        soStartUpViewMode = New SoftwareOption(siOptions, "StartUpViewMode", SoftwareOption.SoftwareOptionType.SOT_INTEGER, StartUpViewMode.LastMode)
        soDrawIMode = New SoftwareOption(siOptions, "DrawIMode", SoftwareOption.SoftwareOptionType.SOT_INTEGER, DrawIMode.DefaultMode)
        soOnSizeChange = New SoftwareOption(siOptions, "OnSizeChange", SoftwareOption.SoftwareOptionType.SOT_INTEGER, OnSizeChangeAction.Attach)
        soFixPoint = New SoftwareOption(siOptions, "FixPoint", SoftwareOption.SoftwareOptionType.SOT_INTEGER, FixPointPosition.LeftTop)
        soOnOpen_Attach = New SoftwareOption(siOptions, "OnOpen_Attach", SoftwareOption.SoftwareOptionType.SOT_BOOLEAN, True)
        soOnOpen_OriginalSize = New SoftwareOption(siOptions, "OnOpen_OriginalSize", SoftwareOption.SoftwareOptionType.SOT_BOOLEAN, True)
        soOnOpen_NewWindow = New SoftwareOption(siOptions, "OnOpen_NewWindow", SoftwareOption.SoftwareOptionType.SOT_BOOLEAN, False)
        soClearWindow = New SoftwareOption(siOptions, "ClearWindow", SoftwareOption.SoftwareOptionType.SOT_BOOLEAN, False)
        soClearWindowOpacity = New SoftwareOption(siOptions, "ClearWindowOpacity", SoftwareOption.SoftwareOptionType.SOT_INTEGER, 50)
        soAutoClipboard = New SoftwareOption(siOptions, "AutoClipboard", SoftwareOption.SoftwareOptionType.SOT_BOOLEAN, False)
        soAutoPicture = New SoftwareOption(siOptions, "AutoPicture", SoftwareOption.SoftwareOptionType.SOT_BOOLEAN, False)
        soAutoPicture_File = New SoftwareOption(siOptions, "AutoPicture_File", SoftwareOption.SoftwareOptionType.SOT_STRING, "")
        Dim i As Integer
        For i = 0 To 6
            ' The names become SizePercent0 through SizePercent6 and so on, so the stored key
            ' depends on the slot index, and moving a preset changes which key it reads.
            soSizePercent(i) = New SoftwareOption(siOptions, "SizePercent" & i, SoftwareOption.SoftwareOptionType.SOT_INTEGER, intPercent(i))
            soSizePercent_Enable(i) = New SoftwareOption(siOptions, "SizePercent_Enable" & i, SoftwareOption.SoftwareOptionType.SOT_BOOLEAN, True)
            soSizePixelWidth(i) = New SoftwareOption(siOptions, "SizePixelWidth" & i, SoftwareOption.SoftwareOptionType.SOT_INTEGER, intWidth(i))
            soSizePixelHeight(i) = New SoftwareOption(siOptions, "SizePixelHeight" & i, SoftwareOption.SoftwareOptionType.SOT_INTEGER, intHeight(i))
            soSizePixel_Enable(i) = New SoftwareOption(siOptions, "SizePixel_Enable" & i, SoftwareOption.SoftwareOptionType.SOT_BOOLEAN, True)
        Next
        ' Only set after every option exists, so a second call returns False without creating them
        ' again.
        blnInitedOptions = True
        Return True
    End Function

    ''' <summary>
    ''' Gathers the 13 single options and the five arrays of seven into one array of 48 for loading
    ''' and saving. It reads the fields as they are, so initOptions must have run first or the
    ''' entries are Nothing.
    ''' </summary>
    Private Function AllOptions() As SoftwareOption()
        Dim soList As New List(Of SoftwareOption)(New SoftwareOption() {soLastMode, soStartUpViewMode, soDrawIMode, soOnSizeChange, soFixPoint, soOnOpen_Attach, soOnOpen_OriginalSize, soOnOpen_NewWindow, soClearWindow, soClearWindowOpacity, soAutoClipboard, soAutoPicture, soAutoPicture_File})
        soList.AddRange(soSizePercent)
        soList.AddRange(soSizePercent_Enable)
        soList.AddRange(soSizePixelWidth)
        soList.AddRange(soSizePixelHeight)
        soList.AddRange(soSizePixel_Enable)
        Return soList.ToArray()
    End Function

    Public Sub loadOptions()
        For Each so As SoftwareOption In AllOptions()
            so.loadSetting()
        Next
    End Sub

    ''' <summary>
    ''' Each option decides through saveSettingInChanged whether to write; the tests show that a
    ''' value never stored and equal to its default is not written.
    ''' </summary>
    Public Sub saveOptions()
        For Each so As SoftwareOption In AllOptions()
            so.saveSettingInChanged()
        Next
    End Sub

    ''' <summary>
    ''' 開いている全てのウィンドウにオプションを反映する
    ''' </summary>
    Public Sub OptionChanged()
        ' Each open window rereads the shared options through its own refreshByOptions; a window
        ' missing from colFormMain is not refreshed.
        For Each f As frmMain In colFormMain
            f.refreshByOptions()
        Next
    End Sub

    Public Function OpenNewForm() As frmMain
        Dim f As New frmMain
        ' Added before Show so the window is already in the shared collection; since the
        ' collection is 1-based, the newest window is colFormMain(colFormMain.Count).
        colFormMain.Add(f)
        f.Show()
        Return f
    End Function

    Public Sub OpenNewFormAndOpenFile(ByVal strFilePath As String)
        OpenNewForm().OpenFile(strFilePath)
    End Sub

    Public Sub OpenNewFormAndOpenClipboard()
        OpenNewForm().OpenClipboard()
    End Sub

    ''' <summary>
    ''' A clipboard that can't be read counts as holding no picture, as in OpenClipboard.
    ''' </summary>
    Public Function CanPaste() As Boolean
        Try
            ' Reading the clipboard can throw, for example when another process holds it, and only
            ' a Bitmap format counts.
            Return Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap)
        Catch exIgnore As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each argument is a picture file. Without any, the start-up options decide what opens.
    ''' </summary>
    Public Sub Main(ByVal CmdArgs() As String)
        ' initOptions returns True only on the first call, so stored settings load once. A later
        ' call to Main in the same process, as the tests make, keeps the values already set in
        ' memory.
        If initOptions() Then loadOptions()
        Dim strCommands As New List(Of String)(CmdArgs)
        If strCommands.Count = 0 Then
            ' With no arguments, a picture on the clipboard wins over the auto picture.
            ' "?Clipboard" is a marker that the loop below turns into OpenClipboard instead of a
            ' path.
            If soAutoClipboard.value = True AndAlso CanPaste() Then
                strCommands.Add("?Clipboard")
            ElseIf soAutoPicture.value = True Then
                strCommands.Add(soAutoPicture_File.value)
            End If
        End If

        Dim i As Integer
        Dim oConnecter As New MultiplexConnecter '多重起動情報をやり取りするクラス
        oConnecter.SoftwareOptionSoftwareName = "FrontViewer3"
        oConnecter.WriteSoftwareOption = True
        ' True when another copy already runs. The commands are then handed to it through settings
        ' and a message, and this copy ends without a window.
        If oConnecter.IfRunProcessInit() Then
            ' 既に起動しているプロセスに渡して終了する; frmMain.WndProc reads Option1 to OptionN
            Dim oOption As New SoftwareOption(New SoftwareInfo("FrontViewer3", "Commands"), "Option", SoftwareOption.SoftwareOptionType.SOT_STRING, "")
            ' Option names are 1-based: two files are written as Option1 and Option2, and the
            ' message text "2" tells the running copy how many to read.
            For i = 1 To strCommands.Count
                oOption.OptionName = "Option" & i
                oOption.value = strCommands(i - 1)
                oOption.saveSettingInChanged()
            Next
            oConnecter.SendMessageToFirstProcessForm(CStr(strCommands.Count))
            Exit Sub
        End If

        ' One window always opens, so a start without commands still shows an empty window titled
        ' FrontViewer3.
        Dim fMain As frmMain = OpenNewForm()
        For i = 0 To strCommands.Count - 1
            ' The first command fills the window already opened and each later one gets a new
            ' window, so two files give two windows.
            If i > 0 Then
                OpenNewFormAndOpenFile(strCommands(i))
            ElseIf strCommands(0) = "?Clipboard" Then
                fMain.OpenClipboard()
            Else
                fMain.OpenFile(strCommands(0))
            End If
        Next
        ' The program ends when the last window closes (frmMain_Closed calls Application.Exit).
        Application.Run()
    End Sub

End Module
