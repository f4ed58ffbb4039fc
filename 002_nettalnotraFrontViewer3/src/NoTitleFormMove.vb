''' <summary>
''' タイトルバーのないフォームをマウスで移動する
''' </summary>
Public Class NoTitleFormMove

    ''' <summary>
    ''' Moves the form with the cursor, keeping the point that was pressed under it, until every
    ''' mouse button is released.
    ''' </summary>
    Public Sub StartMove(ByVal frmMove As Form)
        Dim pointOffset As New Point(Cursor.Position.X - frmMove.Left, Cursor.Position.Y - frmMove.Top)
        Do While Control.MouseButtons <> MouseButtons.None
            frmMove.Location = New Point(Cursor.Position.X - pointOffset.X, Cursor.Position.Y - pointOffset.Y)
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        Loop
    End Sub

End Class
