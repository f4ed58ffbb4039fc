''' <summary>
''' タイトルバーのないフォームをマウスで移動する
''' </summary>
Public Class NoTitleFormMove

    Private frmMove As Form
    Private pointOffset As Point
    Private WithEvents tmrMove As New Timer With {.Interval = 10}

    ''' <summary>
    ''' Moves the form with the cursor, keeping the point that was pressed under it, until every
    ''' mouse button is released. A timer follows the cursor, so no message loop of its own runs
    ''' and a window closed meanwhile (from the context menu) can still end the program.
    ''' </summary>
    Public Sub StartMove(ByVal frmMove As Form)
        Me.frmMove = frmMove
        pointOffset = New Point(Cursor.Position.X - frmMove.Left, Cursor.Position.Y - frmMove.Top)
        tmrMove.Start()
    End Sub

    Private Sub tmrMove_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMove.Tick
        frmMove.Location = New Point(Cursor.Position.X - pointOffset.X, Cursor.Position.Y - pointOffset.Y)
        If Control.MouseButtons = MouseButtons.None Then tmrMove.Stop()
    End Sub

End Class
