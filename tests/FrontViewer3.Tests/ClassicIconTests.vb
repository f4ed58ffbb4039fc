Imports System.IO
Imports net.talnotra.File

Public Class ClassicIconTests

    <Fact>
    Public Sub NewIconRejectsBadSizesAndTypes()
        ' A zero width, a negative height and the cast value 4 as type are each refused, and the
        ' refused calls leave Data as Nothing.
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
        Assert.True(cIcon.SaveIcon(strPath, ico))
        Dim bytes() As Byte = IO.File.ReadAllBytes(strPath)
        ' A 6-byte header, a 16-byte entry, a 40-byte bitmap header and two palette colours of 4
        ' bytes come first, then 24 rows of 4 colour and 4 mask bytes: 262 bytes in all.
        Assert.Equal(6 + 16 + 40 + 2 * 4 + 24 * (4 + 4), bytes.Length)
        ' These are the first two colour rows: three set bytes each, then one zero byte of
        ' padding.
        Assert.Equal(New Byte() {255, 255, 255, 0, 255, 255, 255, 0}, bytes.Skip(6 + 16 + 40 + 2 * 4).Take(8).ToArray())

        ' A width that does not fill the last byte of a row: 10 pixels at 1 bit and 5 at 4 bits.
        cIcon.NewIcon(ClassicIcon.ICONTYPE.Col_2, 10, 2, ico)
        For x As Integer = 0 To 9
            ico.Data(x, 0).Color = 1
            ico.Data(x, 1).Color = 1
        Next
        Assert.True(cIcon.SaveIcon(strPath, ico))
        bytes = IO.File.ReadAllBytes(strPath)
        Assert.Equal(6 + 16 + 40 + 2 * 4 + 2 * (4 + 4), bytes.Length)
        ' Ten set bits fill one byte and the top two bits of the next (192), and each row is
        ' padded to four bytes.
        Assert.Equal(New Byte() {255, 192, 0, 0, 255, 192, 0, 0}, bytes.Skip(6 + 16 + 40 + 2 * 4).Take(8).ToArray())
        cIcon.NewIcon(ClassicIcon.ICONTYPE.Col_16, 5, 1, ico)
        For x As Integer = 0 To 4
            ico.Data(x, 0).Color = x + 1
        Next
        Assert.True(cIcon.SaveIcon(strPath, ico))
        ' Five 4-bit colours, 1 to 5, pack high nibble first into &H12, &H34 and &H50, after the
        ' 16 palette entries.
        Assert.Equal(New Byte() {&H12, &H34, &H50, 0}, IO.File.ReadAllBytes(strPath).Skip(6 + 16 + 40 + 16 * 4).Take(4).ToArray())
    End Sub

End Class
