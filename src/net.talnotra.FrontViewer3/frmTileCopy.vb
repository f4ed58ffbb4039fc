''' <summary>
''' Exposes two controls as Integer properties: countV reads and writes nudCountV's Value, and
''' countH does the same for nudCountH. Neither property stores a copy, so each read returns the
''' control's current value.
''' </summary>
Public Class frmTileCopy
    Public Property countV() As Integer
        Get
            Return nudCountV.Value
        End Get
        Set(ByVal Value As Integer)
            nudCountV.Value = Value
        End Set
    End Property

    Public Property countH() As Integer
        Get
            Return nudCountH.Value
        End Get
        Set(ByVal Value As Integer)
            nudCountH.Value = Value
        End Set
    End Property

    Private Sub frmTileCopy_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
