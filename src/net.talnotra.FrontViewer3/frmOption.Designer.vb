Imports System.Resources
Partial Public Class frmOption
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOption))
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage_View = New System.Windows.Forms.TabPage
        Me.lblClearWindow = New System.Windows.Forms.Label
        Me.txtClearWindow = New System.Windows.Forms.TextBox
        Me.chkClearWindow = New System.Windows.Forms.CheckBox
        Me.GroupBox_DrawImode = New System.Windows.Forms.GroupBox
        Me.D_rdoDrawIMode = New System.Windows.Forms.RadioButton
        Me.GroupBox_Size = New System.Windows.Forms.GroupBox
        Me.D_txtSizeHeight = New System.Windows.Forms.TextBox
        Me.D_txtSizeWidth = New System.Windows.Forms.TextBox
        Me.D_lblSize = New System.Windows.Forms.Label
        Me.D_chkSize = New System.Windows.Forms.CheckBox
        Me.GroupBox_Percent = New System.Windows.Forms.GroupBox
        Me.D_lblPercent = New System.Windows.Forms.Label
        Me.D_txtPercent = New System.Windows.Forms.TextBox
        Me.D_chkPercent = New System.Windows.Forms.CheckBox
        Me.TabPage_Action = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdoStartupNoTitle = New System.Windows.Forms.RadioButton
        Me.rdoStartupNormal = New System.Windows.Forms.RadioButton
        Me.rdoStartupLastMode = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rdoSizeNoChange = New System.Windows.Forms.RadioButton
        Me.rdoSizeRate = New System.Windows.Forms.RadioButton
        Me.rdoSizeAttach = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rdoFixNoFix = New System.Windows.Forms.RadioButton
        Me.rdoFixRightBottom = New System.Windows.Forms.RadioButton
        Me.rdoFixLeftBottom = New System.Windows.Forms.RadioButton
        Me.rdoFixCenter = New System.Windows.Forms.RadioButton
        Me.rdoFixRightTop = New System.Windows.Forms.RadioButton
        Me.rdoFixLeftTop = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkOpenNewWindow = New System.Windows.Forms.CheckBox
        Me.chkOpenOrignalSize = New System.Windows.Forms.CheckBox
        Me.chkOpenAttach = New System.Windows.Forms.CheckBox
        Me.TabPage_Others = New System.Windows.Forms.TabPage
        Me.btnAutoPicture = New System.Windows.Forms.Button
        Me.txtAutoPicture = New System.Windows.Forms.TextBox
        Me.chkAutoPicture = New System.Windows.Forms.CheckBox
        Me.chkAutoClipboard = New System.Windows.Forms.CheckBox
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl.SuspendLayout()
        Me.TabPage_View.SuspendLayout()
        Me.GroupBox_DrawImode.SuspendLayout()
        Me.GroupBox_Size.SuspendLayout()
        Me.GroupBox_Percent.SuspendLayout()
        Me.TabPage_Action.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage_Others.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage_View, Me.TabPage_Action, Me.TabPage_Others})
        Me.TabControl.Location = New System.Drawing.Point(8, 8)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Padding = New System.Drawing.Point(10, 3)
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(464, 296)
        Me.TabControl.TabIndex = 0
        '
        'TabPage_View
        '
        Me.TabPage_View.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblClearWindow, Me.txtClearWindow, Me.chkClearWindow, Me.GroupBox_DrawImode, Me.GroupBox_Size, Me.GroupBox_Percent})
        Me.TabPage_View.Location = New System.Drawing.Point(4, 21)
        Me.TabPage_View.Name = "TabPage_View"
        Me.TabPage_View.Size = New System.Drawing.Size(456, 271)
        Me.TabPage_View.TabIndex = 0
        Me.TabPage_View.Text = "表示"
        '
        'lblClearWindow
        '
        Me.lblClearWindow.AutoSize = True
        Me.lblClearWindow.Location = New System.Drawing.Point(412, 248)
        Me.lblClearWindow.Name = "lblClearWindow"
        Me.lblClearWindow.Size = New System.Drawing.Size(11, 12)
        Me.lblClearWindow.TabIndex = 5
        Me.lblClearWindow.Text = "%"
        '
        'txtClearWindow
        '
        Me.txtClearWindow.Location = New System.Drawing.Point(360, 244)
        Me.txtClearWindow.Name = "txtClearWindow"
        Me.txtClearWindow.Size = New System.Drawing.Size(48, 19)
        Me.txtClearWindow.TabIndex = 4
        Me.txtClearWindow.Text = "50"
        '
        'chkClearWindow
        '
        Me.chkClearWindow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkClearWindow.Location = New System.Drawing.Point(12, 244)
        Me.chkClearWindow.Name = "chkClearWindow"
        Me.chkClearWindow.Size = New System.Drawing.Size(340, 20)
        Me.chkClearWindow.TabIndex = 3
        Me.chkClearWindow.Text = "タイトルの非表示で半透明表示を可能にする（Windows2000以降）"
        '
        'GroupBox_DrawImode
        '
        Me.GroupBox_DrawImode.Controls.AddRange(New System.Windows.Forms.Control() {Me.D_rdoDrawIMode})
        Me.GroupBox_DrawImode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox_DrawImode.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox_DrawImode.Name = "GroupBox_DrawImode"
        Me.GroupBox_DrawImode.Size = New System.Drawing.Size(148, 224)
        Me.GroupBox_DrawImode.TabIndex = 0
        Me.GroupBox_DrawImode.TabStop = False
        Me.GroupBox_DrawImode.Text = "拡大縮小方法"
        '
        'D_rdoDrawIMode
        '
        Me.D_rdoDrawIMode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.D_rdoDrawIMode.Location = New System.Drawing.Point(16, 24)
        Me.D_rdoDrawIMode.Name = "D_rdoDrawIMode"
        Me.D_rdoDrawIMode.Size = New System.Drawing.Size(128, 16)
        Me.D_rdoDrawIMode.TabIndex = 0
        Me.D_rdoDrawIMode.Text = "双三次補間"
        Me.D_rdoDrawIMode.Visible = False
        '
        'GroupBox_Size
        '
        Me.GroupBox_Size.Controls.AddRange(New System.Windows.Forms.Control() {Me.D_txtSizeHeight, Me.D_txtSizeWidth, Me.D_lblSize, Me.D_chkSize})
        Me.GroupBox_Size.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox_Size.Location = New System.Drawing.Point(296, 8)
        Me.GroupBox_Size.Name = "GroupBox_Size"
        Me.GroupBox_Size.Size = New System.Drawing.Size(152, 200)
        Me.GroupBox_Size.TabIndex = 2
        Me.GroupBox_Size.TabStop = False
        Me.GroupBox_Size.Text = "サイズ指定"
        '
        'D_txtSizeHeight
        '
        Me.D_txtSizeHeight.Location = New System.Drawing.Point(92, 24)
        Me.D_txtSizeHeight.Name = "D_txtSizeHeight"
        Me.D_txtSizeHeight.Size = New System.Drawing.Size(48, 19)
        Me.D_txtSizeHeight.TabIndex = 2
        Me.D_txtSizeHeight.Text = ""
        Me.D_txtSizeHeight.Visible = False
        '
        'D_txtSizeWidth
        '
        Me.D_txtSizeWidth.Location = New System.Drawing.Point(28, 24)
        Me.D_txtSizeWidth.Name = "D_txtSizeWidth"
        Me.D_txtSizeWidth.Size = New System.Drawing.Size(48, 19)
        Me.D_txtSizeWidth.TabIndex = 1
        Me.D_txtSizeWidth.Text = ""
        Me.D_txtSizeWidth.Visible = False
        '
        'D_lblSize
        '
        Me.D_lblSize.AutoSize = True
        Me.D_lblSize.Location = New System.Drawing.Point(80, 28)
        Me.D_lblSize.Name = "D_lblSize"
        Me.D_lblSize.Size = New System.Drawing.Size(11, 12)
        Me.D_lblSize.TabIndex = 3
        Me.D_lblSize.Text = "ｘ"
        Me.D_lblSize.Visible = False
        '
        'D_chkSize
        '
        Me.D_chkSize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.D_chkSize.Location = New System.Drawing.Point(12, 26)
        Me.D_chkSize.Name = "D_chkSize"
        Me.D_chkSize.Size = New System.Drawing.Size(16, 16)
        Me.D_chkSize.TabIndex = 0
        Me.D_chkSize.Visible = False
        '
        'GroupBox_Percent
        '
        Me.GroupBox_Percent.Controls.AddRange(New System.Windows.Forms.Control() {Me.D_lblPercent, Me.D_txtPercent, Me.D_chkPercent})
        Me.GroupBox_Percent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox_Percent.Location = New System.Drawing.Point(164, 8)
        Me.GroupBox_Percent.Name = "GroupBox_Percent"
        Me.GroupBox_Percent.Size = New System.Drawing.Size(124, 200)
        Me.GroupBox_Percent.TabIndex = 1
        Me.GroupBox_Percent.TabStop = False
        Me.GroupBox_Percent.Text = "倍率指定"
        '
        'D_lblPercent
        '
        Me.D_lblPercent.AutoSize = True
        Me.D_lblPercent.Location = New System.Drawing.Point(104, 28)
        Me.D_lblPercent.Name = "D_lblPercent"
        Me.D_lblPercent.Size = New System.Drawing.Size(11, 12)
        Me.D_lblPercent.TabIndex = 2
        Me.D_lblPercent.Text = "%"
        Me.D_lblPercent.Visible = False
        '
        'D_txtPercent
        '
        Me.D_txtPercent.Location = New System.Drawing.Point(28, 24)
        Me.D_txtPercent.Name = "D_txtPercent"
        Me.D_txtPercent.Size = New System.Drawing.Size(72, 19)
        Me.D_txtPercent.TabIndex = 1
        Me.D_txtPercent.Text = ""
        Me.D_txtPercent.Visible = False
        '
        'D_chkPercent
        '
        Me.D_chkPercent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.D_chkPercent.Location = New System.Drawing.Point(12, 26)
        Me.D_chkPercent.Name = "D_chkPercent"
        Me.D_chkPercent.Size = New System.Drawing.Size(16, 16)
        Me.D_chkPercent.TabIndex = 0
        Me.D_chkPercent.Visible = False
        '
        'TabPage_Action
        '
        Me.TabPage_Action.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox2, Me.GroupBox5, Me.GroupBox4, Me.GroupBox3})
        Me.TabPage_Action.Location = New System.Drawing.Point(4, 21)
        Me.TabPage_Action.Name = "TabPage_Action"
        Me.TabPage_Action.Size = New System.Drawing.Size(456, 271)
        Me.TabPage_Action.TabIndex = 1
        Me.TabPage_Action.Text = "動作"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdoStartupNoTitle, Me.rdoStartupNormal, Me.rdoStartupLastMode})
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(432, 72)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "起動時の表示方法"
        '
        'rdoStartupNoTitle
        '
        Me.rdoStartupNoTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoStartupNoTitle.Location = New System.Drawing.Point(156, 44)
        Me.rdoStartupNoTitle.Name = "rdoStartupNoTitle"
        Me.rdoStartupNoTitle.Size = New System.Drawing.Size(120, 16)
        Me.rdoStartupNoTitle.TabIndex = 2
        Me.rdoStartupNoTitle.Text = "タイトルと枠を非表示"
        '
        'rdoStartupNormal
        '
        Me.rdoStartupNormal.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoStartupNormal.Location = New System.Drawing.Point(20, 44)
        Me.rdoStartupNormal.Name = "rdoStartupNormal"
        Me.rdoStartupNormal.Size = New System.Drawing.Size(120, 16)
        Me.rdoStartupNormal.TabIndex = 1
        Me.rdoStartupNormal.Text = "タイトルと枠を表示"
        '
        'rdoStartupLastMode
        '
        Me.rdoStartupLastMode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoStartupLastMode.Location = New System.Drawing.Point(20, 24)
        Me.rdoStartupLastMode.Name = "rdoStartupLastMode"
        Me.rdoStartupLastMode.Size = New System.Drawing.Size(184, 16)
        Me.rdoStartupLastMode.TabIndex = 0
        Me.rdoStartupLastMode.Text = "前回と同じ表示方法で表示する"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdoSizeNoChange, Me.rdoSizeRate, Me.rdoSizeAttach})
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(196, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(244, 92)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "表示サイズを変更時"
        '
        'rdoSizeNoChange
        '
        Me.rdoSizeNoChange.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoSizeNoChange.Location = New System.Drawing.Point(20, 64)
        Me.rdoSizeNoChange.Name = "rdoSizeNoChange"
        Me.rdoSizeNoChange.Size = New System.Drawing.Size(180, 16)
        Me.rdoSizeNoChange.TabIndex = 2
        Me.rdoSizeNoChange.Text = "ウィンドウサイズは変えない"
        '
        'rdoSizeRate
        '
        Me.rdoSizeRate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoSizeRate.Location = New System.Drawing.Point(20, 44)
        Me.rdoSizeRate.Name = "rdoSizeRate"
        Me.rdoSizeRate.Size = New System.Drawing.Size(216, 16)
        Me.rdoSizeRate.TabIndex = 1
        Me.rdoSizeRate.Text = "ウィンドウサイズを比率に合わせて変える"
        '
        'rdoSizeAttach
        '
        Me.rdoSizeAttach.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoSizeAttach.Location = New System.Drawing.Point(20, 24)
        Me.rdoSizeAttach.Name = "rdoSizeAttach"
        Me.rdoSizeAttach.Size = New System.Drawing.Size(180, 16)
        Me.rdoSizeAttach.TabIndex = 0
        Me.rdoSizeAttach.Text = "ウィンドウを画像に合わせる"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdoFixNoFix, Me.rdoFixRightBottom, Me.rdoFixLeftBottom, Me.rdoFixCenter, Me.rdoFixRightTop, Me.rdoFixLeftTop})
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(396, 52)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ウィンドウサイズが変わる時、ウィンドウを画面内に固定する"
        '
        'rdoFixNoFix
        '
        Me.rdoFixNoFix.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoFixNoFix.Location = New System.Drawing.Point(292, 20)
        Me.rdoFixNoFix.Name = "rdoFixNoFix"
        Me.rdoFixNoFix.Size = New System.Drawing.Size(80, 20)
        Me.rdoFixNoFix.TabIndex = 5
        Me.rdoFixNoFix.Text = "固定しない"
        '
        'rdoFixRightBottom
        '
        Me.rdoFixRightBottom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoFixRightBottom.Location = New System.Drawing.Point(236, 20)
        Me.rdoFixRightBottom.Name = "rdoFixRightBottom"
        Me.rdoFixRightBottom.Size = New System.Drawing.Size(52, 20)
        Me.rdoFixRightBottom.TabIndex = 4
        Me.rdoFixRightBottom.Text = "右下"
        '
        'rdoFixLeftBottom
        '
        Me.rdoFixLeftBottom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoFixLeftBottom.Location = New System.Drawing.Point(180, 20)
        Me.rdoFixLeftBottom.Name = "rdoFixLeftBottom"
        Me.rdoFixLeftBottom.Size = New System.Drawing.Size(52, 20)
        Me.rdoFixLeftBottom.TabIndex = 3
        Me.rdoFixLeftBottom.Text = "左下"
        '
        'rdoFixCenter
        '
        Me.rdoFixCenter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoFixCenter.Location = New System.Drawing.Point(128, 20)
        Me.rdoFixCenter.Name = "rdoFixCenter"
        Me.rdoFixCenter.Size = New System.Drawing.Size(52, 20)
        Me.rdoFixCenter.TabIndex = 2
        Me.rdoFixCenter.Text = "中心"
        '
        'rdoFixRightTop
        '
        Me.rdoFixRightTop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoFixRightTop.Location = New System.Drawing.Point(72, 20)
        Me.rdoFixRightTop.Name = "rdoFixRightTop"
        Me.rdoFixRightTop.Size = New System.Drawing.Size(52, 20)
        Me.rdoFixRightTop.TabIndex = 1
        Me.rdoFixRightTop.Text = "右上"
        '
        'rdoFixLeftTop
        '
        Me.rdoFixLeftTop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoFixLeftTop.Location = New System.Drawing.Point(16, 20)
        Me.rdoFixLeftTop.Name = "rdoFixLeftTop"
        Me.rdoFixLeftTop.Size = New System.Drawing.Size(52, 20)
        Me.rdoFixLeftTop.TabIndex = 0
        Me.rdoFixLeftTop.Text = "左上"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkOpenNewWindow, Me.chkOpenOrignalSize, Me.chkOpenAttach})
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(180, 92)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "画像を開く時"
        '
        'chkOpenNewWindow
        '
        Me.chkOpenNewWindow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOpenNewWindow.Location = New System.Drawing.Point(16, 64)
        Me.chkOpenNewWindow.Name = "chkOpenNewWindow"
        Me.chkOpenNewWindow.Size = New System.Drawing.Size(148, 16)
        Me.chkOpenNewWindow.TabIndex = 2
        Me.chkOpenNewWindow.Text = "常に新しいウィンドウを開く"
        '
        'chkOpenOrignalSize
        '
        Me.chkOpenOrignalSize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOpenOrignalSize.Location = New System.Drawing.Point(16, 44)
        Me.chkOpenOrignalSize.Name = "chkOpenOrignalSize"
        Me.chkOpenOrignalSize.Size = New System.Drawing.Size(148, 16)
        Me.chkOpenOrignalSize.TabIndex = 1
        Me.chkOpenOrignalSize.Text = "表示サイズを等倍に戻す"
        '
        'chkOpenAttach
        '
        Me.chkOpenAttach.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOpenAttach.Location = New System.Drawing.Point(16, 24)
        Me.chkOpenAttach.Name = "chkOpenAttach"
        Me.chkOpenAttach.Size = New System.Drawing.Size(148, 16)
        Me.chkOpenAttach.TabIndex = 0
        Me.chkOpenAttach.Text = "ウィンドウを画像に合わせる"
        '
        'TabPage_Others
        '
        Me.TabPage_Others.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnAutoPicture, Me.txtAutoPicture, Me.chkAutoPicture, Me.chkAutoClipboard})
        Me.TabPage_Others.Location = New System.Drawing.Point(4, 21)
        Me.TabPage_Others.Name = "TabPage_Others"
        Me.TabPage_Others.Size = New System.Drawing.Size(456, 271)
        Me.TabPage_Others.TabIndex = 2
        Me.TabPage_Others.Text = "その他"
        '
        'btnAutoPicture
        '
        Me.btnAutoPicture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAutoPicture.Location = New System.Drawing.Point(416, 60)
        Me.btnAutoPicture.Name = "btnAutoPicture"
        Me.btnAutoPicture.Size = New System.Drawing.Size(28, 18)
        Me.btnAutoPicture.TabIndex = 12
        Me.btnAutoPicture.Text = "..."
        '
        'txtAutoPicture
        '
        Me.txtAutoPicture.Location = New System.Drawing.Point(76, 60)
        Me.txtAutoPicture.Name = "txtAutoPicture"
        Me.txtAutoPicture.Size = New System.Drawing.Size(340, 19)
        Me.txtAutoPicture.TabIndex = 11
        Me.txtAutoPicture.Text = ""
        '
        'chkAutoPicture
        '
        Me.chkAutoPicture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAutoPicture.Location = New System.Drawing.Point(12, 36)
        Me.chkAutoPicture.Name = "chkAutoPicture"
        Me.chkAutoPicture.Size = New System.Drawing.Size(436, 20)
        Me.chkAutoPicture.TabIndex = 10
        Me.chkAutoPicture.Text = "ファイルを開かずに起動する時、指定した画像を開く"
        '
        'chkAutoClipboard
        '
        Me.chkAutoClipboard.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAutoClipboard.Location = New System.Drawing.Point(12, 12)
        Me.chkAutoClipboard.Name = "chkAutoClipboard"
        Me.chkAutoClipboard.Size = New System.Drawing.Size(436, 20)
        Me.chkAutoClipboard.TabIndex = 9
        Me.chkAutoClipboard.Text = "ファイルを開かずに起動する時、クリップボードに画像があれば自動的に開く"
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApply.Location = New System.Drawing.Point(400, 310)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(72, 26)
        Me.btnApply.TabIndex = 1
        Me.btnApply.Text = "適用(&A)"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(320, 310)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 26)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "キャンセル"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(240, 310)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 26)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'frmOption
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(480, 344)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnOK, Me.btnCancel, Me.btnApply, Me.TabControl})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrontViewer3 のオプション"
        Me.TopMost = True
        Me.TabControl.ResumeLayout(False)
        Me.TabPage_View.ResumeLayout(False)
        Me.GroupBox_DrawImode.ResumeLayout(False)
        Me.GroupBox_Size.ResumeLayout(False)
        Me.GroupBox_Percent.ResumeLayout(False)
        Me.TabPage_Action.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage_Others.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Percent As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Size As System.Windows.Forms.GroupBox
    Friend WithEvents D_chkPercent As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Action As System.Windows.Forms.TabPage
    Friend WithEvents D_lblSize As System.Windows.Forms.Label
    Friend WithEvents D_txtPercent As System.Windows.Forms.TextBox
    Friend WithEvents D_txtSizeHeight As System.Windows.Forms.TextBox
    Friend WithEvents D_lblPercent As System.Windows.Forms.Label
    Friend WithEvents D_chkSize As System.Windows.Forms.CheckBox
    Friend WithEvents D_txtSizeWidth As System.Windows.Forms.TextBox
    Friend WithEvents chkOpenAttach As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_View As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage_Others As System.Windows.Forms.TabPage
    Friend WithEvents rdoFixLeftTop As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents rdoFixRightTop As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFixCenter As System.Windows.Forms.RadioButton
    Friend WithEvents chkAutoClipboard As System.Windows.Forms.CheckBox
    Friend WithEvents rdoFixLeftBottom As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFixRightBottom As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFixNoFix As System.Windows.Forms.RadioButton
    Friend WithEvents chkAutoPicture As System.Windows.Forms.CheckBox
    Friend WithEvents rdoSizeNoChange As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSizeRate As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSizeAttach As System.Windows.Forms.RadioButton
    Friend WithEvents chkOpenNewWindow As System.Windows.Forms.CheckBox
    Friend WithEvents txtAutoPicture As System.Windows.Forms.TextBox
    Friend WithEvents chkOpenOrignalSize As System.Windows.Forms.CheckBox
    Friend WithEvents rdoStartupNoTitle As System.Windows.Forms.RadioButton
    Friend WithEvents btnAutoPicture As System.Windows.Forms.Button
    Friend WithEvents rdoStartupNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rdoStartupLastMode As System.Windows.Forms.RadioButton
    Friend WithEvents txtClearWindow As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_DrawImode As System.Windows.Forms.GroupBox
    Friend WithEvents chkClearWindow As System.Windows.Forms.CheckBox
    Friend WithEvents lblClearWindow As System.Windows.Forms.Label
    Friend WithEvents D_rdoDrawIMode As System.Windows.Forms.RadioButton
End Class
