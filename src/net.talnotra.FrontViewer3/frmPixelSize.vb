''' <summary>
''' Presents the nudWidth and nudHeight controls as one System.Drawing.Size. Each read of PixelSize
''' builds a new Size from the two controls' current values, and each write splits a Size into its
''' Width and Height controls. When either control gets focus, all of its text is selected, so a new
''' entry replaces the old digits.
''' </summary>
Public Class frmPixelSize
    Public Property PixelSize() As System.Drawing.Size
        Get
            Return New System.Drawing.Size(nudWidth.Value, nudHeight.Value)
        End Get
        Set(ByVal Value As System.Drawing.Size)
            nudWidth.Value = Value.Width
            nudHeight.Value = Value.Height
        End Set
    End Property

    Private Sub frmPixelSize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub nudWidth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudWidth.GotFocus
        Me.nudWidth.Select(0, Me.nudWidth.Text.Length)
    End Sub

    Private Sub nudHeight_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudHeight.GotFocus
        Me.nudHeight.Select(0, Me.nudHeight.Text.Length)
    End Sub
End Class
