''' <summary>
''' Dialog for viewing and editing the viewer's options held in the shared so* option objects. On
''' load it builds rows of checkboxes, textboxes and labels for seven percent presets and seven
''' pixel-size presets, plus eight interpolation radio buttons, by copying the layout of hidden
''' template controls, then fills every control from the current option values. Checkbox handlers
''' keep each row's textboxes and label enabled only while the row is checked. Apply and OK both
''' copy the controls back into the option objects, then call FrontViewer3.saveOptions and
''' FrontViewer3.OptionChanged in that order.
''' </summary>
Public Class frmOption
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each array here has an upper bound of 6, so it holds seven elements, index 0 to 6. They stay
    ''' Nothing until frmOption_Load fills them, and the CheckedChanged handlers and applyOptions
    ''' index into them.
    ''' </summary>
    Friend chkPercent(6) As CheckBox
    Friend txtPercent(6) As TextBox
    Friend lblPercent(6) As Label
    Friend chkSize(6) As CheckBox
    Friend txtSizeWidth(6) As TextBox
    Friend txtSizeHeight(6) As TextBox
    Friend lblSize(6) As Label
    ''' <summary>
    ''' Upper bound 7 gives eight buttons. A button's index is the number stored in soDrawIMode.
    ''' </summary>
    Friend rdoDrawIMode(7) As RadioButton


#End Region

    ''' <summary>
    ''' Closes without writing anything back, so edits made since the last Apply are dropped.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        For i = 0 To 6
            chkPercent(i) = New CheckBox
            GroupBox_Percent.Controls.Add(chkPercent(i))
            chkPercent(i).FlatStyle = FlatStyle.System
            chkPercent(i).Checked = soSizePercent_Enable(i).value
            ' Each row is placed 24 pixels below the previous one. For example, if D_chkPercent
            ' has Top 20, row 3 lands at Top 92.
            CopySizeAndMoveControl(chkPercent(i), D_chkPercent, i)
            AddHandler chkPercent(i).CheckedChanged, AddressOf chkPercent_CheckedChanged
            txtPercent(i) = New TextBox
            GroupBox_Percent.Controls.Add(txtPercent(i))
            txtPercent(i).Text = soSizePercent(i).value
            CopySizeAndMoveControl(txtPercent(i), D_txtPercent, i)
            lblPercent(i) = New Label
            GroupBox_Percent.Controls.Add(lblPercent(i))
            lblPercent(i).Text = "%"
            CopySizeAndMoveControl(lblPercent(i), D_lblPercent, i)
            ' Needed because the handler was not attached when Checked was assigned above.
            ChangeEnableWithCheckBox(txtPercent(i), lblPercent(i), chkPercent(i))
        Next
        For i = 0 To 6
            chkSize(i) = New CheckBox
            GroupBox_Size.Controls.Add(chkSize(i))
            chkSize(i).FlatStyle = FlatStyle.System
            chkSize(i).Checked = soSizePixel_Enable(i).value
            CopySizeAndMoveControl(chkSize(i), D_chkSize, i)
            AddHandler chkSize(i).CheckedChanged, AddressOf chkSize_CheckedChanged
            txtSizeWidth(i) = New TextBox
            txtSizeHeight(i) = New TextBox
            GroupBox_Size.Controls.Add(txtSizeWidth(i))
            GroupBox_Size.Controls.Add(txtSizeHeight(i))
            txtSizeWidth(i).Text = soSizePixelWidth(i).value
            txtSizeHeight(i).Text = soSizePixelHeight(i).value
            CopySizeAndMoveControl(txtSizeWidth(i), D_txtSizeWidth, i)
            CopySizeAndMoveControl(txtSizeHeight(i), D_txtSizeHeight, i)
            lblSize(i) = New Label
            GroupBox_Size.Controls.Add(lblSize(i))
            lblSize(i).Text = "x"
            CopySizeAndMoveControl(lblSize(i), D_lblSize, i)
            ' The height textbox goes in as the optional fourth argument, so width and height are
            ' enabled or disabled together.
            ChangeEnableWithCheckBox(txtSizeWidth(i), lblSize(i), chkSize(i), txtSizeHeight(i))

        Next
        For i = 0 To 7
            rdoDrawIMode(i) = New RadioButton
            GroupBox_DrawImode.Controls.Add(rdoDrawIMode(i))
            rdoDrawIMode(i).FlatStyle = FlatStyle.System
            CopySizeAndMoveControl(rdoDrawIMode(i), D_rdoDrawIMode, i)
        Next


        ' The order of these captions must match the index numbers stored in soDrawIMode.
        rdoDrawIMode(0).Text = "既定モード"
        rdoDrawIMode(1).Text = "双一次補間"
        rdoDrawIMode(2).Text = "双三次補間"
        rdoDrawIMode(3).Text = "高品質補間"
        rdoDrawIMode(4).Text = "高品質双一次補間"
        rdoDrawIMode(5).Text = "高品質双三次補間"
        rdoDrawIMode(6).Text = "低品質補間"
        rdoDrawIMode(7).Text = "最近傍補間"
        ' If soDrawIMode.value is outside 0 to 7, the index error is swallowed here and no
        ' interpolation button is checked. applyOptions then finds no checked button and leaves
        ' soDrawIMode unchanged.
        On Error Resume Next

        rdoDrawIMode(soDrawIMode.value).Checked = True
        On Error GoTo 0

        ' A stored value that matches none of the cases checks no button in this group here.
        Select Case soFixPoint.value
            Case FrontViewer3.FixPointPosition.LeftTop
                rdoFixLeftTop.Checked = True
            Case FrontViewer3.FixPointPosition.RightTop
                rdoFixRightTop.Checked = True
            Case FrontViewer3.FixPointPosition.Center
                rdoFixCenter.Checked = True
            Case FrontViewer3.FixPointPosition.LeftBottom
                rdoFixLeftBottom.Checked = True
            Case FrontViewer3.FixPointPosition.RightBottom
                rdoFixRightBottom.Checked = True
            Case FrontViewer3.FixPointPosition.NoFix
                rdoFixNoFix.Checked = True
        End Select
        Select Case soOnSizeChange.value
            Case FrontViewer3.OnSizeChangeAction.Attach
                rdoSizeAttach.Checked = True
            Case FrontViewer3.OnSizeChangeAction.ChangeWithKeepRate
                rdoSizeRate.Checked = True
            Case FrontViewer3.OnSizeChangeAction.NoChange
                rdoSizeNoChange.Checked = True
        End Select
        chkOpenAttach.Checked = soOnOpen_Attach.value
        chkOpenOrignalSize.Checked = soOnOpen_OriginalSize.value
        chkOpenNewWindow.Checked = soOnOpen_NewWindow.value
        Select Case soStartUpViewMode.value
            Case FrontViewer3.StartUpViewMode.LastMode
                rdoStartupLastMode.Checked = True
            Case FrontViewer3.StartUpViewMode.Normal
                rdoStartupNormal.Checked = True
            Case FrontViewer3.StartUpViewMode.NoTitleFrame
                rdoStartupNoTitle.Checked = True
        End Select
        chkClearWindow.Checked = soClearWindow.value
        txtClearWindow.Text = soClearWindowOpacity.value
        ' The Handles-based chkClearWindow_CheckedChanged runs only when Checked actually changes.
        ' Setting the enabled state here covers the case where the loaded value equals the
        ' designer default.
        txtClearWindow.Enabled = chkClearWindow.Checked
        lblClearWindow.Enabled = chkClearWindow.Checked

        chkAutoClipboard.Checked = soAutoClipboard.value
        chkAutoPicture.Checked = soAutoPicture.value
        txtAutoPicture.Text = soAutoPicture_File.value
        With OpenFileDialog1
            .Filter = "全てのファイル(*.*)|*.*|" & _
                "全ての画像ファイル|*.bmp;*.dib;*.jpg;*.jpeg;*.jfif;*.jpe;*.png;*.gif;*.tiff;*.tif|" & _
                "ビットマップ イメージ(*.BMP, *.DIB, *.RLE)|*.bmp;*.DIB;*.RLE|" & _
                "JPEG イメージ(*.JPG, *.JPEG, *.JFIF, *.JPE)|*.jpg;*.jpeg;*.jfif;*.jpe|" & _
                "GIF イメージ(*.GIF)|*.gif|" & _
                "PNG イメージ(*.PNG)|*.png|" & _
                "TIFF イメージ(*.TIF, *.TIFF)|*.tif;*.tiff"
            ' FilterIndex is 1-based, so 2 preselects the second pair, "all image files", not the
            ' first "all files" entry.
            .FilterIndex = 2
            .CheckFileExists = True
            .Multiselect = False
            .FileName = soAutoPicture_File.value
        End With

    End Sub
    ''' <summary>
    ''' Takes location and size from the hidden template ctrlRefer, moves the control down by
    ''' intCounter times 24 pixels, and makes it visible. The template's own position is not
    ''' changed.
    ''' </summary>
    Private Sub CopySizeAndMoveControl(ByRef ctrlMove As Control, ByRef ctrlRefer As Control, ByVal intCounter As Integer)
        With ctrlMove
            .Location = ctrlRefer.Location
            .Size = ctrlRefer.Size
            .Top = .Top + intCounter * 24
            .Visible = True
        End With
    End Sub
    ''' <summary>
    ''' txtChange2 is passed only by the pixel-size rows, which have two textboxes. With Nothing,
    ''' only the single textbox and label are toggled.
    ''' </summary>
    Private Sub ChangeEnableWithCheckBox(ByRef txtChange As TextBox, ByRef lblChange As Label, ByRef chkRefer As CheckBox, Optional ByRef txtChange2 As TextBox = Nothing)
        With chkRefer
            txtChange.Enabled = .Checked
            lblChange.Enabled = .Checked
            If Not txtChange2 Is Nothing Then txtChange2.Enabled = .Checked
        End With
    End Sub
    ''' <summary>
    ''' One handler serves all seven percent checkboxes. It finds the row by comparing references to
    ''' sender and updates only that row.
    ''' </summary>
    Private Sub chkPercent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 0 To 6
            If sender Is chkPercent(i) Then
                ChangeEnableWithCheckBox(txtPercent(i), lblPercent(i), chkPercent(i))
                Exit For '一致するものあったら即抜ける
            End If
        Next
    End Sub
    Private Sub chkSize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 0 To 6
            If sender Is chkSize(i) Then
                ChangeEnableWithCheckBox(txtSizeWidth(i), lblSize(i), chkSize(i), txtSizeHeight(i))
                Exit For '一致するものあったら即抜ける
            End If
        Next
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        applyOptions()
    End Sub
    ''' <summary>
    ''' Copies every control back into the option objects. Each CInt runs under On Error Resume
    ''' Next, so text that cannot be converted keeps the previously stored value. For example, "" or
    ''' "abc" leaves the option unchanged. CInt rounds half to even, so "12.5" stores 12 and "13.5"
    ''' stores 14.
    ''' </summary>
    Private Sub applyOptions()
        Dim i As Integer
        For i = 0 To 6
            soSizePercent_Enable(i).value = chkPercent(i).Checked
            On Error Resume Next
            soSizePercent(i).value = CInt(txtPercent(i).Text)
            On Error GoTo 0
        Next
        For i = 0 To 6
            soSizePixel_Enable(i).value = chkSize(i).Checked
            On Error Resume Next
            ' If the width fails to convert, the error is skipped and the height line below still
            ' runs, so the two are set independently.
            soSizePixelWidth(i).value = CInt(txtSizeWidth(i).Text)
            soSizePixelHeight(i).value = CInt(txtSizeHeight(i).Text)
            On Error GoTo 0
        Next
        ' Each group is written by a series of If statements. When no button in a group is
        ' checked, that option keeps its old value.
        If rdoFixLeftTop.Checked Then soFixPoint.value = FrontViewer3.FixPointPosition.LeftTop
        If rdoFixRightTop.Checked Then soFixPoint.value = FrontViewer3.FixPointPosition.RightTop
        If rdoFixCenter.Checked Then soFixPoint.value = FrontViewer3.FixPointPosition.Center
        If rdoFixLeftBottom.Checked Then soFixPoint.value = FrontViewer3.FixPointPosition.LeftBottom
        If rdoFixRightBottom.Checked Then soFixPoint.value = FrontViewer3.FixPointPosition.RightBottom
        If rdoFixNoFix.Checked Then soFixPoint.value = FrontViewer3.FixPointPosition.NoFix
        If rdoSizeAttach.Checked Then soOnSizeChange.value = FrontViewer3.OnSizeChangeAction.Attach
        If rdoSizeRate.Checked Then soOnSizeChange.value = FrontViewer3.OnSizeChangeAction.ChangeWithKeepRate
        If rdoSizeNoChange.Checked Then soOnSizeChange.value = FrontViewer3.OnSizeChangeAction.NoChange
        soOnOpen_Attach.value = chkOpenAttach.Checked
        soOnOpen_OriginalSize.value = chkOpenOrignalSize.Checked
        soOnOpen_NewWindow.value = chkOpenNewWindow.Checked
        If rdoStartupLastMode.Checked Then soStartUpViewMode.value = FrontViewer3.StartUpViewMode.LastMode
        If rdoStartupNormal.Checked Then soStartUpViewMode.value = FrontViewer3.StartUpViewMode.Normal
        If rdoStartupNoTitle.Checked Then soStartUpViewMode.value = FrontViewer3.StartUpViewMode.NoTitleFrame
        soClearWindow.value = chkClearWindow.Checked
        On Error Resume Next
        soClearWindowOpacity.value = CInt(txtClearWindow.Text)
        On Error GoTo 0
        ' Stores the index of the first checked button. If none is checked, soDrawIMode is left as
        ' it was.
        For i = 0 To 7
            If rdoDrawIMode(i).Checked = True Then soDrawIMode.value = i : Exit For
        Next

        soAutoClipboard.value = chkAutoClipboard.Checked
        soAutoPicture.value = chkAutoPicture.Checked
        soAutoPicture_File.value = txtAutoPicture.Text
        ' Saving comes before OptionChanged, so the stored options already match the values when
        ' the change is announced.
        Call FrontViewer3.saveOptions()
        Call FrontViewer3.OptionChanged()
    End Sub

    ''' <summary>
    ''' Does exactly what Apply does and does not close the form itself.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        applyOptions()
    End Sub


    Private Sub TabPage_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage_View.Click

    End Sub

    ''' <summary>
    ''' Keeps the opacity textbox and label enabled only while the checkbox is checked, the same
    ''' rule applied at load.
    ''' </summary>
    Private Sub chkClearWindow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClearWindow.CheckedChanged
        txtClearWindow.Enabled = chkClearWindow.Checked
        lblClearWindow.Enabled = chkClearWindow.Checked
    End Sub

    Private Sub btnAutoPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoPicture.Click
        ' The path changes only when the dialog returns OK. Cancelling keeps the current text, and
        ' CheckFileExists makes the dialog accept only existing files.
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            txtAutoPicture.Text = OpenFileDialog1.FileName
        End If


    End Sub
End Class
