Imports System.IO
Imports net.talnotra.File

Public Class ClassicIconTests

    <Fact>
    Public Sub NewIconRejectsBadSizesAndTypes()
        Dim cIcon As New ClassicIcon
        Dim ico As New ClassicIcon.ICONDATA
        Assert.False(cIcon.NewIcon(ClassicIcon.ICONTYPE.Col_16, 0, 16, ico))
        Assert.False(cIcon.NewIcon(ClassicIcon.ICONTYPE.Col_16, 16, -1, ico))
        Assert.False(cIcon.NewIcon(CType(4, ClassicIcon.ICONTYPE), 16, 16, ico))
        Assert.Null(ico.Data)
        Assert.True(cIcon.NewIcon(ClassicIcon.ICONTYPE.Col_16, 16, 16, ico))
        Assert.Equal(4, ico.ColorDepth)
        Assert.Equal(16, ico.Pal.Length)
    End Sub

    <Fact>
    Public Sub RowsArePaddedToFourBytes()
        ' 24 pixels at 1 bit make 3 bytes a row, padded to 4, for the colours and for the mask.
        Dim cIcon As New ClassicIcon
        Dim ico As New ClassicIcon.ICONDATA
        cIcon.NewIcon(ClassicIcon.ICONTYPE.Col_2, 24, 24, ico)
        For x As Integer = 0 To 23
            For y As Integer = 0 To 23
                ico.Data(x, y).Color = 1
            Next
        Next
        Dim strPath As String = Path.Combine(TempFolder, "padded.ico")
        cIcon.SaveIcon(strPath, ico)
        Dim bytes() As Byte = IO.File.ReadAllBytes(strPath)
        Assert.Equal(6 + 16 + 40 + 2 * 4 + 24 * (4 + 4), bytes.Length)
        Assert.Equal(New Byte() {255, 255, 255, 0, 255, 255, 255, 0}, bytes.Skip(6 + 16 + 40 + 2 * 4).Take(8).ToArray())
    End Sub

End Class
