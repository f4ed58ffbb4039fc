' Detects whether another process with this executable's name is running, and passes a string to
' one such instance's main window with a WM_USER message. The message carries a copy-data layout
' pointing at an ANSI copy of the string. IfRunProcessInit must run first: it fills the process
' list and sets the flag that sending checks. Optionally, the text is also saved in a string
' option, which the receiver can read with GetMessageFromSoftwareOption.
Imports System.Runtime.InteropServices

''' <summary>
''' まるちプロセス対応
''' プロセス間通信を行うクラス
''' </summary>
Public Class MultiplexConnecter

    ' API定数
    Public Const WM_USER As Integer = &H400

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Object) As Integer

    Private myProcess() As System.Diagnostics.Process
    ''' <summary>
    ''' Set only when IfRunProcessInit finds more than one same-named process, and never reset, so
    ''' sending stays enabled afterwards.
    ''' </summary>
    Private blnInited As Boolean = False

    Private blnWriteSoftwareOption As Boolean = False

    Public Sub New()
        ' The option "Message" is a string defaulting to empty, kept under soInfo, whose field
        ' initializer has already run when this body executes.
        soOption = New SoftwareOption(soInfo, "Message", SoftwareOption.SoftwareOptionType.SOT_STRING, "")
    End Sub

    Private soInfo As New SoftwareInfo("TalnotraSoft", "MultiplexConnecter")
    Private soOption As SoftwareOption

    Public Property WriteSoftwareOption() As Boolean
        Get
            Return blnWriteSoftwareOption
        End Get
        Set(ByVal value As Boolean)
            blnWriteSoftwareOption = value
        End Set
    End Property

    Public Property SoftwareOptionSoftwareName() As String
        Get
            Return soInfo.SoftwareName
        End Get
        Set(ByVal value As String)
            soInfo.SoftwareName = value
        End Set
    End Property

    Public Function IfRunProcessInit() As Boolean
        Dim ans As Boolean = False

        'このプロジェクトのプロセスを取得
        myProcess = System.Diagnostics.Process.GetProcessesByName( _
            Process.GetCurrentProcess.ProcessName)

        ' UBound is count minus one: two running instances give 1, so True; this process alone
        ' gives 0.
        If UBound(myProcess, 1) > 0 Then
            ' 他のプロセスがある
            ans = True
            blnInited = True
        End If

        Return ans
    End Function

    Public Sub SendMessageToFirstProcessForm(ByVal strMessage As String)
        ' 他のプロセスがある場合
        If blnInited AndAlso UBound(myProcess, 1) > 0 Then
            ' The option is saved before sending, so the receiving process can load it when the
            ' message arrives.
            If blnWriteSoftwareOption = True Then
                soOption.value = strMessage
                soOption.saveSettingInChanged()
            End If

            Dim iCnt As Integer
            For iCnt = 0 To myProcess.Length
                ' The first listed process whose Id differs from this one gets the message; the
                ' loop exits after that.
                If myProcess(iCnt).Id <> Process.GetCurrentProcess.Id Then
                    ' 自分自身ではない場合
                    Call SendMessageToForm(myProcess(iCnt).MainWindowHandle.ToInt32, strMessage)
                    Exit For
                End If
            Next
        End If
    End Sub

    Public Structure COPYDATASTRUCT
        Public dwData As Int32
        Public cbData As Int32
        Public lpData As Int32 'ここは文字列へのポインタになる
    End Structure

    Public Sub SendMessageToForm(ByVal hWnd As Integer, ByVal strMessage As String)
        Try
            strMessage += Chr(0)

            Dim IPPointer As IntPtr
            ' The unmanaged ANSI buffer is freed after SendMessage returns; SendMessage waits for
            ' the target window to handle the message.
            IPPointer = Marshal.StringToHGlobalAnsi(strMessage)

            Dim data As COPYDATASTRUCT

            data.dwData = 0
            ' strMessage already ends in Chr(0). For "ab", LenB counts 3 bytes, so cbData is 4.
            data.cbData = LenB(strMessage) + 1 'nullまで入れるため
            data.lpData = IPPointer.ToInt32

            Call SendMessage(hWnd, WM_USER, 0, data)
            Marshal.FreeHGlobal(IPPointer)

        Catch ex As Exception

        End Try
    End Sub

    Private Function LenB(ByVal strString As String) As Integer
        ' Counts bytes under code page 932, so a double-byte character counts as 2.
        Return System.Text.Encoding.GetEncoding(932).GetByteCount(strString)
    End Function

    Public Function GetMessageFromSoftwareOption() As String
        ' Reloading first picks up a value saved by another process since the last read.
        soOption.loadSetting()
        Return CType(soOption.value, String)
    End Function

End Class
