Imports System.IO
Imports System.Reflection

Public Class StartTests
    Inherits WindowTests

    ''' <summary>
    ''' Runs Sub Main as the program starts it and reads the titles of its windows once its message
    ''' loop is idle; closing them ends that loop.
    ''' </summary>
    Private Function StartAndReadTitles(ByVal CmdArgs() As String) As List(Of String)
        ' Removing the handler first makes it run on the first idle only, after Main has opened
        ' its windows and their files.
        Dim strTitles As New List(Of String)
        Dim onIdle As EventHandler = Nothing
        onIdle = Sub()
                     RemoveHandler Application.Idle, onIdle
                     For Each f As frmMain In colFormMain
                         strTitles.Add(f.Text)
                     Next
                     CloseAll()
                     ' Under the test runner Application.Exit does not reach this loop.
                     Application.ExitThread()
                 End Sub
        AddHandler Application.Idle, onIdle
        ' Main runs on the test's thread and returns only once its Application.Run loop ends.
        FrontViewer3.Main(CmdArgs)
        Return strTitles
    End Function

    <Fact>
    Public Sub StartWithTwoFilesOpensOneWindowEach()
        Dim strTitles As List(Of String) = StartAndReadTitles({MakePicture("first.png", 40, 30), MakePicture("second.png", 30, 40)})
        ' The first file opens in the window Main creates, and the second opens in a new window.
        Assert.Equal({"first.png - FrontViewer3", "second.png - FrontViewer3"}, strTitles)
    End Sub

    <Fact>
    Public Sub StartWithoutFilesOpensTheAutoPicture()
        Assert.Equal({"FrontViewer3"}, StartAndReadTitles({}))
        ' Main does not reload stored options after the first initOptions, so these in-memory
        ' values take effect for the next start.
        soAutoPicture.value = True
        soAutoPicture_File.value = MakePicture("auto.png", 20, 20)
        Try
            Assert.Equal({"auto.png - FrontViewer3"}, StartAndReadTitles({}))
        Finally
            soAutoPicture.value = False
        End Try
    End Sub

    Private Function StartCopy(ByVal strArgs As String) As Process
        Dim strFolder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(Path.Combine(strFolder, "FrontViewer3.sh"))
            ' Walks up one folder at a time until the launch script is found. Trimming the slash
            ' makes GetDirectoryName drop the last folder instead of only the slash.
            strFolder = Path.GetDirectoryName(strFolder.TrimEnd("/"c))
        Loop
        Return Process.Start("bash", """" & Path.Combine(strFolder, "FrontViewer3.sh") & """ " & strArgs)
    End Function

    <Fact>
    Public Sub SecondCopyHandsItsFilesToTheRunningCopy()
        Dim strPicture As String = MakePicture("handed.png", 30, 20)
        Dim pFirst As Process = StartCopy("")
        Try
            ' The copies find each other by process name, so the first only has to be running.
            Settle(Function() Process.GetProcessesByName("FrontViewer3").Length > 0)
            Dim pSecond As Process = StartCopy("""" & strPicture & """")
            ' The second copy must exit on its own after handing its file over.
            Assert.True(pSecond.WaitForExit(60000))
        Finally
            pFirst.Kill()
        End Try
        ' The second copy leaves the path as Option1 and the count 1 as the message.
        Assert.Equal(strPicture, GetSetting("FrontViewer3", "Commands", "Option1", ""))
        Assert.Equal("1", GetSetting("FrontViewer3", "MultiplexConnecter", "Message", ""))

        ' What the running copy does when the message arrives.
        Dim f As frmMain = OpenNewForm()
        Dim wndProc As MethodInfo = GetType(frmMain).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Sends WM_USER straight to WndProc, as the running copy would receive it. The window
        ' opens the handed file in a new window and clears both settings.
        wndProc.Invoke(f, {Message.Create(f.Handle, MultiplexConnecter.WM_USER, IntPtr.Zero, IntPtr.Zero)})
        Assert.Equal(2, colFormMain.Count)
        Assert.Equal("handed.png - FrontViewer3", CType(colFormMain(2), frmMain).Text)
        Assert.Equal("", GetSetting("FrontViewer3", "Commands", "Option1", ""))
        Assert.Equal("", GetSetting("FrontViewer3", "MultiplexConnecter", "Message", ""))

        ' A count of 0 still opens one new window, with no picture.
        SaveSetting("FrontViewer3", "MultiplexConnecter", "Message", "0")
        wndProc.Invoke(f, {Message.Create(f.Handle, MultiplexConnecter.WM_USER, IntPtr.Zero, IntPtr.Zero)})
        Assert.Equal(3, colFormMain.Count)
        Assert.Equal("FrontViewer3", CType(colFormMain(3), frmMain).Text)
    End Sub

End Class
