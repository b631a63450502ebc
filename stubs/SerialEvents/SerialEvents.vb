' Stand-in for the DataReceived event that Mono's SerialPort never raises on Linux. While a
' SerialPort of an open form is open and has bytes to read, a thread of its own raises that port's
' DataReceived through Mono's internal OnDataReceived, as Windows does, so that the program's own
' handler reads the data. Main starts it and then the program; a test may call Start itself.
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

Public Module SerialEvents
    <STAThread()>
    Sub Main(args As String())
        Start()
        Dim program As Assembly = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ArduComm.exe"))
        program.EntryPoint.Invoke(Nothing, New Object() {args})
    End Sub

    Public Sub Start()
        Dim pump As New Thread(AddressOf RaiseWhileBytesWait)
        pump.IsBackground = True
        pump.Start()
    End Sub

    Private Sub RaiseWhileBytesWait()
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim onDataReceived As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", flags, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim chars As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), flags, Nothing, New Object() {SerialData.Chars}, Nothing)
        While True
            For Each port As SerialPort In OpenPorts()
                Try
                    If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then onDataReceived.Invoke(port, New Object() {chars})
                Catch ex As Exception
                    ' The port was closed meanwhile, or the handler failed; the next pass goes on.
                End Try
            Next
            Thread.Sleep(10)
        End While
    End Sub

    ' The SerialPort fields of every open form.
    Private Function OpenPorts() As SerialPort()
        Dim ports As New List(Of SerialPort)
        Try
            For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                For Each field As FieldInfo In form.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    If field.FieldType Is GetType(SerialPort) Then ports.Add(CType(field.GetValue(form), SerialPort))
                Next
            Next
        Catch ex As Exception
            ' The list of open forms changed while it was read; the next pass reads it again.
        End Try
        Return ports.ToArray()
    End Function
End Module
