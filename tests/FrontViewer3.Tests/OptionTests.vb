''' <summary>
''' Exercises the options dialog end to end, along with the typing, storing and fallback rules of
''' SoftwareOption against the settings store.
''' </summary>
Public Class OptionTests
    Inherits WindowTests

    <Fact>
    Public Sub OptionsDialogShowsStoresAndAppliesTheOptions()
        Dim f As frmMain = OpenNewForm()
        Dim fo As New frmOption
        fo.Show()
        Assert.Equal("25", fo.txtPercent(0).Text)
        Assert.True(fo.rdoFixLeftTop.Checked)
        fo.txtPercent(0).Text = "33"
        fo.rdoDrawIMode(DrawIMode.NearesNeighbor).Checked = True
        ' Cancel drops both edits, so the option keeps its default 25.
        fo.btnCancel.PerformClick()
        Assert.Equal(25, soSizePercent(0).value)

        fo = New frmOption
        fo.Show()
        fo.txtPercent(0).Text = "33"
        fo.rdoDrawIMode(DrawIMode.NearesNeighbor).Checked = True
        fo.btnApply.PerformClick()
        Try
            Assert.Equal("33%", f.MenuItem_SizePercent(0).Text)
            Assert.Equal("33", GetSetting("FrontViewer3", "Options", "SizePercent0", ""))
            ' Clearing the in-memory values before loadOptions proves that the 33 and the
            ' nearest-neighbour mode came from the store.
            soSizePercent(0).value = 25
            soDrawIMode.value = DrawIMode.DefaultMode
            loadOptions()
            Assert.Equal(33, soSizePercent(0).value)
            Assert.Equal(DrawIMode.NearesNeighbor, CType(soDrawIMode.value, DrawIMode))
        Finally
            ' Restored through OK so that later tests see the default 25 again.
            fo.txtPercent(0).Text = "25"
            fo.rdoDrawIMode(DrawIMode.DefaultMode).Checked = True
            fo.btnOK.PerformClick()
        End Try
        Assert.Equal("25%", f.MenuItem_SizePercent(0).Text)
    End Sub

    <Fact>
    Public Sub OptionValuesConvertToTheirTypeAndFallBackToTheDefault()
        Dim si As New SoftwareInfo("FrontViewer3Tests")
        ' A string default is converted to the option's integer type, and so is a string value.
        Dim so As New SoftwareOption(si, "Number", SoftwareOption.SoftwareOptionType.SOT_INTEGER, "7")
        Assert.Equal(7, so.DefaultValue)
        so.value = "12"
        Assert.Equal(12, so.value)

        ' Never stored and equal to the default: nothing is written.
        so.value = 7
        so.saveSettingInChanged()
        Assert.Equal("none", GetSetting("FrontViewer3Tests", "Options", "Number", "none"))

        so.value = 9
        so.saveSettingInChanged()
        Assert.Equal("9", GetSetting("FrontViewer3Tests", "Options", "Number", "none"))

        SaveSetting("FrontViewer3Tests", "Options", "Number", "abc")
        ' Stored text that is not a number loads as the default 7.
        Assert.Equal(7, so.loadSetting())

        Dim soByte As New SoftwareOption(si, "Small", SoftwareOption.SoftwareOptionType.SOT_BYTE, 5)
        soByte.value = "300"
        ' Out of byte range, "300" becomes 0 rather than the default 5.
        Assert.Equal(CByte(0), soByte.value)
    End Sub

End Class
