Imports System.IO
Imports System.Text
Imports System.Threading

''' <summary>
''' socat joins COM9 in the test host's working folder to a pseudo-terminal. At its other end is
''' the Arduino stand-in, or this test itself through socat's standard input and output.
''' </summary>
Friend Class SerialPeer
    Implements IDisposable

    Private ReadOnly socat As Process
    Private ReadOnly traffic As New StringBuilder()

    Public Sub New(arduino As Boolean)
        Dim other As String = If(arduino, "EXEC:""mono Arduino.exe""", "STDIO")
        socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=COM9,rawer " & other) With {
            .UseShellExecute = False, .RedirectStandardInput = Not arduino, .RedirectStandardOutput = Not arduino})
        If Not arduino Then
            Dim reader As New Thread(Sub()
                                         Dim c As Integer = socat.StandardOutput.Read()
                                         While c <> -1
                                             SyncLock traffic
                                                 traffic.Append(ChrW(c))
                                             End SyncLock
                                             c = socat.StandardOutput.Read()
                                         End While
                                     End Sub)
            reader.IsBackground = True
            reader.Start()
        End If
        ProgramRunner.WaitFor(Function() File.Exists("COM9"))
    End Sub

    ''' <summary>What the program has sent so far.</summary>
    Public ReadOnly Property Received As String
        Get
            SyncLock traffic
                Return traffic.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Send(data As String)
        socat.StandardInput.Write(data)
        socat.StandardInput.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        socat.Kill()
        socat.WaitForExit()
        File.Delete("COM9")
    End Sub
End Class
