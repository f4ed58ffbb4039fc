<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem_File As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_OpenFile As System.Windows.Forms.MenuItem
    Friend WithEvents cMenuItem_Edit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Edit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Quit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_SaveAsFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem_OnlineHelp As System.Windows.Forms.MenuItem
    Friend WithEvents picView As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents CMenuItem_ViewMode As System.Windows.Forms.MenuItem
    Friend WithEvents cMenuItem_ClearWindow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Title As System.Windows.Forms.MenuItem
    Friend WithEvents cMenuItem_SaveAsFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_OriginalSize As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents cMenuItem_TileCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Version As System.Windows.Forms.MenuItem
    Friend WithEvents cMenuItem_Paste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_InputPercent As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_InputSize As System.Windows.Forms.MenuItem
    Friend WithEvents cMenuItem_Copy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_ViewSize As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_TileCopy As System.Windows.Forms.MenuItem
    Friend WithEvents PMenuItem_Quit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Option As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents cMenuItem_Mini As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_NewWindow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_AttachFrameSize As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_CloseAll As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cMenuItem_AttachFrame As System.Windows.Forms.MenuItem
    Friend WithEvents cMenuItem_Open As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Copy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Paste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem_File = New System.Windows.Forms.MenuItem
        Me.MenuItem_OpenFile = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem_SaveAsFile = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Quit = New System.Windows.Forms.MenuItem
        Me.MenuItem_Edit = New System.Windows.Forms.MenuItem
        Me.MenuItem_Copy = New System.Windows.Forms.MenuItem
        Me.MenuItem_Paste = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem_TileCopy = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem_NewWindow = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem_CloseAll = New System.Windows.Forms.MenuItem
        Me.MenuItem_Title = New System.Windows.Forms.MenuItem
        Me.MenuItem_AttachFrameSize = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem_ViewSize = New System.Windows.Forms.MenuItem
        Me.MenuItem_OriginalSize = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem_InputPercent = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem_InputSize = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Option = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem_OnlineHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Version = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.picView = New System.Windows.Forms.PictureBox
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.cMenuItem_Open = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.cMenuItem_Edit = New System.Windows.Forms.MenuItem
        Me.cMenuItem_Copy = New System.Windows.Forms.MenuItem
        Me.cMenuItem_Paste = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.cMenuItem_TileCopy = New System.Windows.Forms.MenuItem
        Me.cMenuItem_SaveAsFile = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.CMenuItem_ViewMode = New System.Windows.Forms.MenuItem
        Me.cMenuItem_AttachFrame = New System.Windows.Forms.MenuItem
        Me.cMenuItem_ClearWindow = New System.Windows.Forms.MenuItem
        Me.cMenuItem_Mini = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.PMenuItem_Quit = New System.Windows.Forms.MenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_File, Me.MenuItem_Edit, Me.MenuItem2, Me.MenuItem6})
        '
        'MenuItem_File
        '
        Me.MenuItem_File.Index = 0
        Me.MenuItem_File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_OpenFile, Me.MenuItem1, Me.MenuItem_SaveAsFile, Me.MenuItem3, Me.MenuItem_Quit})
        Me.MenuItem_File.Text = "ファイル（&F)"
        '
        'MenuItem_OpenFile
        '
        Me.MenuItem_OpenFile.Index = 0
        Me.MenuItem_OpenFile.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.MenuItem_OpenFile.Text = "画像ファイルを開く(&O)..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'MenuItem_SaveAsFile
        '
        Me.MenuItem_SaveAsFile.Index = 2
        Me.MenuItem_SaveAsFile.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuItem_SaveAsFile.Text = "名前を付けてファイルを保存(&A)..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'MenuItem_Quit
        '
        Me.MenuItem_Quit.Index = 4
        Me.MenuItem_Quit.Text = "終了(&Q)"
        '
        'MenuItem_Edit
        '
        Me.MenuItem_Edit.Index = 1
        Me.MenuItem_Edit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Copy, Me.MenuItem_Paste, Me.MenuItem15, Me.MenuItem_TileCopy})
        Me.MenuItem_Edit.Text = "編集(&E)"
        '
        'MenuItem_Copy
        '
        Me.MenuItem_Copy.Index = 0
        Me.MenuItem_Copy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.MenuItem_Copy.Text = "コピー(&C)"
        '
        'MenuItem_Paste
        '
        Me.MenuItem_Paste.Index = 1
        Me.MenuItem_Paste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.MenuItem_Paste.Text = "貼り付け(&P)"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 2
        Me.MenuItem15.Text = "-"
        '
        'MenuItem_TileCopy
        '
        Me.MenuItem_TileCopy.Index = 3
        Me.MenuItem_TileCopy.Text = "タイルに並べてコピー(&T)..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem11, Me.MenuItem_Title, Me.MenuItem_AttachFrameSize, Me.MenuItem4, Me.MenuItem_ViewSize, Me.MenuItem10, Me.MenuItem_Option})
        Me.MenuItem2.Text = "表示(&V)"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 0
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_NewWindow, Me.MenuItem13, Me.MenuItem_CloseAll})
        Me.MenuItem11.Text = "ウィンドウ(&W)"
        '
        'MenuItem_NewWindow
        '
        Me.MenuItem_NewWindow.Index = 0
        Me.MenuItem_NewWindow.Text = "新しいウィンドウを開く(&N)"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        Me.MenuItem13.Text = "-"
        '
        'MenuItem_CloseAll
        '
        Me.MenuItem_CloseAll.Index = 2
        Me.MenuItem_CloseAll.Text = "全てのウィンドウを閉じる(&C)"
        '
        'MenuItem_Title
        '
        Me.MenuItem_Title.Index = 1
        Me.MenuItem_Title.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.MenuItem_Title.Text = "タイトルと枠を非表示(&T)"
        '
        'MenuItem_AttachFrameSize
        '
        Me.MenuItem_AttachFrameSize.Index = 2
        Me.MenuItem_AttachFrameSize.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.MenuItem_AttachFrameSize.Text = "枠を画像に合わせる(&F)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'MenuItem_ViewSize
        '
        Me.MenuItem_ViewSize.Index = 4
        Me.MenuItem_ViewSize.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_OriginalSize, Me.MenuItem7, Me.MenuItem_InputPercent, Me.MenuItem8, Me.MenuItem_InputSize})
        Me.MenuItem_ViewSize.Text = "表示サイズ(&S)"
        '
        'MenuItem_OriginalSize
        '
        Me.MenuItem_OriginalSize.Index = 0
        Me.MenuItem_OriginalSize.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.MenuItem_OriginalSize.Text = "等倍(&D)"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'MenuItem_InputPercent
        '
        Me.MenuItem_InputPercent.Index = 2
        Me.MenuItem_InputPercent.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.MenuItem_InputPercent.Text = "任意の倍率(&I)..."
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Text = "-"
        '
        'MenuItem_InputSize
        '
        Me.MenuItem_InputSize.Index = 4
        Me.MenuItem_InputSize.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftZ
        Me.MenuItem_InputSize.Text = "任意のサイズ(&V)..."
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 5
        Me.MenuItem10.Text = "-"
        '
        'MenuItem_Option
        '
        Me.MenuItem_Option.Index = 6
        Me.MenuItem_Option.Text = "オプション(&O)..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_OnlineHelp, Me.MenuItem14, Me.MenuItem_Version})
        Me.MenuItem6.Text = "ヘルプ(&H)"
        '
        'MenuItem_OnlineHelp
        '
        Me.MenuItem_OnlineHelp.Index = 0
        Me.MenuItem_OnlineHelp.Text = "オンラインヘルプ(&O)"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 1
        Me.MenuItem14.Text = "-"
        '
        'MenuItem_Version
        '
        Me.MenuItem_Version.Index = 2
        Me.MenuItem_Version.Text = "バージョン情報(&A)..."
        '
        'picView
        '
        Me.picView.BackColor = System.Drawing.Color.White
        Me.picView.ContextMenu = Me.ContextMenu1
        Me.picView.Cursor = System.Windows.Forms.Cursors.NoMove2D
        Me.picView.Name = "picView"
        Me.picView.Size = New System.Drawing.Size(320, 240)
        Me.picView.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picView.TabIndex = 1
        Me.picView.TabStop = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cMenuItem_Open, Me.MenuItem18, Me.cMenuItem_Edit, Me.MenuItem5, Me.CMenuItem_ViewMode, Me.cMenuItem_AttachFrame, Me.cMenuItem_ClearWindow, Me.cMenuItem_Mini, Me.MenuItem9, Me.PMenuItem_Quit})
        '
        'cMenuItem_Open
        '
        Me.cMenuItem_Open.Index = 0
        Me.cMenuItem_Open.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.cMenuItem_Open.Text = "画像ファイルを開く(&O)..."
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "-"
        '
        'cMenuItem_Edit
        '
        Me.cMenuItem_Edit.Index = 2
        Me.cMenuItem_Edit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cMenuItem_Copy, Me.cMenuItem_Paste, Me.MenuItem16, Me.cMenuItem_TileCopy, Me.cMenuItem_SaveAsFile})
        Me.cMenuItem_Edit.Text = "編集(&E)"
        '
        'cMenuItem_Copy
        '
        Me.cMenuItem_Copy.Index = 0
        Me.cMenuItem_Copy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.cMenuItem_Copy.Text = "コピー(&C)"
        '
        'cMenuItem_Paste
        '
        Me.cMenuItem_Paste.Index = 1
        Me.cMenuItem_Paste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.cMenuItem_Paste.Text = "貼り付け(&P)"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 2
        Me.MenuItem16.Text = "-"
        '
        'cMenuItem_TileCopy
        '
        Me.cMenuItem_TileCopy.Index = 3
        Me.cMenuItem_TileCopy.Text = "タイルに並べてコピー(&T)..."
        '
        'cMenuItem_SaveAsFile
        '
        Me.cMenuItem_SaveAsFile.Index = 4
        Me.cMenuItem_SaveAsFile.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.cMenuItem_SaveAsFile.Text = "名前を付けてファイルを保存(&A)..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'CMenuItem_ViewMode
        '
        Me.CMenuItem_ViewMode.Index = 4
        Me.CMenuItem_ViewMode.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.CMenuItem_ViewMode.Text = "タイトルと枠を非表示(&T)"
        '
        'cMenuItem_AttachFrame
        '
        Me.cMenuItem_AttachFrame.Index = 5
        Me.cMenuItem_AttachFrame.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.cMenuItem_AttachFrame.Text = "画像に合わせる(&F)"
        '
        'cMenuItem_ClearWindow
        '
        Me.cMenuItem_ClearWindow.Index = 6
        Me.cMenuItem_ClearWindow.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.cMenuItem_ClearWindow.Text = "半透明表示(&L)"
        '
        'cMenuItem_Mini
        '
        Me.cMenuItem_Mini.Index = 7
        Me.cMenuItem_Mini.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.cMenuItem_Mini.Text = "最小化(&N)"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 8
        Me.MenuItem9.Text = "-"
        '
        'PMenuItem_Quit
        '
        Me.PMenuItem_Quit.Index = 9
        Me.PMenuItem_Quit.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.PMenuItem_Quit.ShowShortcut = False
        Me.PMenuItem_Quit.Text = "終了(&Q)"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(303, 221)
        Me.ContextMenu = Me.ContextMenu1
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.picView})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrontViewr3"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
