''' <summary>
''' Exposes the nudPercent control's value as the Integer property PercentSize. When the control
''' gets focus, all of its text is selected, so typing replaces the old number instead of adding to
''' it.
''' </summary>
Public Class frmPercentSize

    Public Property PercentSize() As Integer
        Get
            Return nudPercent.Value
        End Get
        Set(ByVal Value As Integer)
            nudPercent.Value = Value
        End Set
    End Property

    Private Sub nudPercent_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPercent.GotFocus
        Me.nudPercent.Select(0, Me.nudPercent.Text.Length)
    End Sub
End Class
