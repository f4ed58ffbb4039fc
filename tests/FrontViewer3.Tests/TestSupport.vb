Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Pictures and modal dialogs for the tests: the program's own dialogs are answered from a timer
''' on the test's thread while their modal loop runs.
''' </summary>
Module TestSupport

    Public ReadOnly TempFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fv3tests-" & Process.GetCurrentProcess.Id)).FullName

    ''' <summary>
    ''' Writes a picture whose left half is red and right half blue.
    ''' </summary>
    Public Function MakePicture(ByVal strName As String, ByVal intWidth As Integer, ByVal intHeight As Integer) As String
        Dim strPath As String = Path.Combine(TempFolder, strName)
        Using bmp As New Bitmap(intWidth, intHeight)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Red)
                g.FillRectangle(Brushes.Blue, intWidth \ 2, 0, intWidth - intWidth \ 2, intHeight)
            End Using
            bmp.Save(strPath, Imaging.ImageFormat.Png)
        End Using
        Return strPath
    End Function

    ''' <summary>
    ''' Runs answer on the next modal form that opens on this thread, then stops; the caller may stop
    ''' the returned timer when no form came.
    ''' </summary>
    Public Function WhenDialogOpens(ByVal answer As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.Visible Then
                                       t.Stop()
                                       answer(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs act and returns the text of the message box that it showed, closing that box; Nothing
    ''' when it showed none.
    ''' </summary>
    Public Function MessageShownBy(ByVal act As Action) As String
        Dim strMessage As String = Nothing
        Dim t As Timer = WhenDialogOpens(Sub(d)
                                             strMessage = MessageText(d)
                                             d.Close()
                                         End Sub)
        act()
        t.Stop()
        Return strMessage
    End Function

    ''' <summary>
    ''' The text of a message box under Mono, which draws it instead of using a label.
    ''' </summary>
    Public Function MessageText(ByVal f As Form) As String
        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>
    ''' Pumps the window events until condition holds (5 seconds at most), or for a moment without
    ''' one: the window manager answers size and state changes late.
    ''' </summary>
    Public Sub Settle(Optional ByVal condition As Func(Of Boolean) = Nothing)
        Dim dateLimit As Date = Now.AddMilliseconds(If(condition Is Nothing, 300, 5000))
        Do While Now < dateLimit AndAlso (condition Is Nothing OrElse Not condition())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub CloseAll()
        For Each f As Form In New ArrayList(Application.OpenForms)
            f.Close()
        Next
        Application.DoEvents()
    End Sub

End Module

''' <summary>
''' Closes every window that a test left open.
''' </summary>
Public MustInherit Class WindowTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

End Class
