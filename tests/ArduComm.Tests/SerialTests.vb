Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>frmMain's serial jobs, with the port on COM9 and DataReceived raised by the stand-in.</summary>
Public Class SerialTests
    ''' <summary>
    ''' The shared constructor runs once, before the class's first test. It starts a single
    ''' background thread that raises DataReceived for every open form's SerialPort for the rest of
    ''' the run.
    ''' </summary>
    Shared Sub New()
        SerialEvents.SerialEvents.Start()
    End Sub

    ' Each row as "image key:second column", e.g. "OUT:H_SH" in the traffic log or "ACK:10".
    Private Shared Function Rows(run As ProgramRunner, lv As ListView) As String()
        ' The ListView belongs to the form's UI thread, so it is read there. SubItems(1) requires
        ' every row to have at least two cells.
        Return run.OnUi(Function() lv.Items.Cast(Of ListViewItem)().Select(Function(r) r.ImageKey & ":" & r.SubItems(1).Text).ToArray())
    End Function

    Private Shared Function Count(text As String, part As String) As Integer
        ' Escaping makes "|" and ";" literal. The matches do not overlap, so "P;10|P;10|" counts
        ' as 2.
        Return Regex.Matches(text, Regex.Escape(part)).Count
    End Function

    ' Presses connect; where the test is the peer, it answers the handshake itself.
    Private Shared Function Connect(run As ProgramRunner, Optional peer As SerialPeer = Nothing) As frmMain
        Dim frm As frmMain = run.MainForm(Of frmMain)()
        run.OnUi(Sub() frm.tsbConnect.PerformClick())
        If peer IsNot Nothing Then
            ProgramRunner.WaitFor(Function() peer.Received.Contains("H_SH|"))
            peer.Send("H_SH|")
        End If
        ProgramRunner.WaitFor(Function() run.OnUi(Function() frm.pnlControl.Enabled))
        Return frm
    End Function

    <Fact>
    Public Sub ConnectsToTheArduino()
        ' The peer is built first so the COM9 link exists before the program opens it. Using
        ' disposes in reverse order, so the program closes before socat is killed.
        Using peer As New SerialPeer(arduino:=True), run As New ProgramRunner()
            Dim frm As frmMain = Connect(run)
            run.OnUi(Sub()
                         Assert.Equal("Αποσύνδεση από Arduino", frm.tsbConnect.Text)
                         Assert.Equal("Συνδέθηκε.", frm.tslConnInfo.Text)
                         Assert.True(frm.timPing.Enabled)
                         Assert.False(frm.mtbCOMPort.Enabled)
                     End Sub)
            Assert.Equal({"OUT:H_SH", "IN:H_SH"}, Rows(run, frm.olvRestTraffic))
        End Using
    End Sub

    <Fact>
    Public Sub PortWithNoDeviceLeavesThePortBoxUsable()
        Using run As New ProgramRunner()
            Dim frm As frmMain = run.MainForm(Of frmMain)()
            run.OnUi(Sub()
                         ' No link of this name exists in the working folder, so the failed open
                         ' shows up within this same UI call, and the assertions that follow can
                         ' run at once.
                         frm.mtbCOMPort.Text = "8"
                         frm.tsbConnect.PerformClick()
                         Assert.StartsWith("Δεν ήταν δυνατή η σύνδεση!", frm.tslConnInfo.Text)
                         Assert.Equal(Color.Red, frm.tslConnInfo.ForeColor)
                         Assert.True(frm.mtbCOMPort.Enabled)
                         Assert.Equal(Color.LimeGreen, frm.tsbConnect.BackColor)
                         Assert.False(frm.pnlControl.Enabled)
                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AxisValuesAreResentUntilAcknowledged()
        Using peer As New SerialPeer(arduino:=False), run As New ProgramRunner()
            Dim frm As frmMain = Connect(run, peer)
            run.OnUi(Sub() frm.nudPitch.Value = 10)
            ' Anchored, Roll follows Pitch; unacknowledged, both go out again every 100 ms.
            ProgramRunner.WaitFor(Function() Count(peer.Received, "P;10|") >= 3 AndAlso Count(peer.Received, "R;10|") >= 3)
            ' The peer has not answered yet, so every pitch row is still an unacknowledged command
            ' of 10.
            Assert.All(Rows(run, frm.lvPitch), Sub(r) Assert.Equal("COMMAND:10", r))

            ' An acknowledgement of another value is listed, and the resending goes on.
            peer.Send("P;7|")
            ProgramRunner.WaitFor(Function() Rows(run, frm.lvPitch).Contains("ACK:7"))
            ' The count is taken once ACK:7 is listed, and the test then waits for one more
            ' resend. This shows that a mismatched acknowledgement does not stop the pitch timer.
            Dim sent As Integer = Count(peer.Received, "P;10|")
            ProgramRunner.WaitFor(Function() Count(peer.Received, "P;10|") > sent)

            ' Both acknowledgements arrive in one write, so the program has to split the bytes on
            ' "|" into two messages.
            peer.Send("P;10|R;10|")
            ProgramRunner.WaitFor(Function() Rows(run, frm.lvRoll).Last() = "ACK:10")
            Assert.Equal("ACK:10", Rows(run, frm.lvPitch).Last())
            Assert.False(run.OnUi(Function() frm.timPPush.Enabled OrElse frm.timRPush.Enabled))

            ' A late acknowledgement of the old value does not drop a newer one still waiting to go out.
            run.OnUi(Sub()
                         frm.nudPitch.Value = 20
                         ' A one-minute interval keeps 20 unsent while the stale acknowledgement
                         ' of 10 arrives.
                         frm.timPPush.Interval = 60000
                     End Sub)
            peer.Send("P;10|")
            ' A second ACK:10 row shows the stale reply was logged. Shortening the interval
            ' afterwards must still send 20, which proves it stayed pending.
            ProgramRunner.WaitFor(Function() Rows(run, frm.lvPitch).Count(Function(r) r = "ACK:10") = 2)
            run.OnUi(Sub() frm.timPPush.Interval = 50)
            ProgramRunner.WaitFor(Function() peer.Received.Contains("P;20|"))

            ' Yaw marks its last command row as acknowledged instead of adding a row.
            run.OnUi(Sub() frm.nudYaw.Value = -5)
            ProgramRunner.WaitFor(Function() peer.Received.Contains("Y;-5|"))
            peer.Send("Y;-5|")
            ' The yaw timer stopping is the sign that the matching acknowledgement was handled.
            ProgramRunner.WaitFor(Function() Not run.OnUi(Function() frm.timYPush.Enabled))
            Assert.Equal("ACK:-5", Rows(run, frm.lvYaw).Last())
        End Using
    End Sub

    <Fact>
    Public Sub PingsGoOutAndComeInAndAreLoggedWhileChecked()
        Using peer As New SerialPeer(arduino:=False), run As New ProgramRunner()
            Dim frm As frmMain = Connect(run, peer)
            run.OnUi(Sub() frm.tsbPINGOut.PerformClick())
            ProgramRunner.WaitFor(Function() peer.Received.Contains("PING|"))
            Assert.Contains("OUT:PING", Rows(run, frm.olvRestTraffic))

            ' The indicator stays lit long enough to be read.
            run.OnUi(Sub() frm.timPingInOff.Interval = 60000)
            peer.Send("PING|")
            ' Orange marks an incoming ping. The long interval on timPingInOff keeps the colour
            ' set long enough for this poll to see it.
            ProgramRunner.WaitFor(Function() run.OnUi(Function() frm.tslPINGIn.BackColor = Color.Orange))
            Assert.Contains("IN:PING", Rows(run, frm.olvRestTraffic))

            run.OnUi(Sub()
                         ' The colour is reset by hand so that the next wait only succeeds on a
                         ' fresh ping. The button click turns ping logging off.
                         frm.tslPINGIn.BackColor = SystemColors.Control
                         frm.tsbLogPING.PerformClick()
                     End Sub)
            Dim logged As Integer = Rows(run, frm.olvRestTraffic).Length
            peer.Send("PING|")
            ProgramRunner.WaitFor(Function() run.OnUi(Function() frm.tslPINGIn.BackColor = Color.Orange))
            ' The colour changed but the row count did not, so the ping was received yet left out
            ' of the log.
            Assert.Equal(logged, Rows(run, frm.olvRestTraffic).Length)
        End Using
    End Sub

    <Fact>
    Public Sub IncomingMessagesAreFramedAndBadOnesLogged()
        Using peer As New SerialPeer(arduino:=False), run As New ProgramRunner()
            Dim frm As frmMain = Connect(run, peer)
            ' The pauses split the messages across separate reads. "Hel" and "lo|" must join into
            ' Hello, "BAD;te" and "xt|" must form one message, and "P;x" carries a value that is
            ' not a number.
            peer.Send("Hel")
            Thread.Sleep(300)
            peer.Send("lo|BAD;te")
            Thread.Sleep(300)
            peer.Send("xt|P;x|")
            ' The ping timer's own traffic is left out.
            Dim messages As Func(Of String()) = Function() Rows(run, frm.olvRestTraffic).Where(Function(r) Not r.EndsWith(":PING")).ToArray()
            ' Ping rows are filtered out because timPing may add them at any moment.
            ProgramRunner.WaitFor(Function() messages().Length >= 5)
            Assert.Equal({"OUT:H_SH", "IN:H_SH", "IN:Μήνυμα:Hello", "BAD:text", "BAD:Σφάλμα:P;x"}, messages())
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectsOnlyAfterConfirmation()
        Using peer As New SerialPeer(arduino:=False), run As New ProgramRunner()
            Dim frm As frmMain = Connect(run, peer)
            ' A Throttle value left unacknowledged.
            run.OnUi(Sub() frm.nudThrottle.Value = 30)
            ProgramRunner.WaitFor(Function() peer.Received.Contains("T;30|"))
            For Each answer As String In {"Cancel", "OK"}
                ' The click shows a modal box that blocks the UI thread, so BeginInvoke is used.
                ' Invoke would wait until the box closed.
                Dim click As IAsyncResult = frm.BeginInvoke(New Action(Sub() frm.tsbConnect.PerformClick()))
                ' While the box is up, the only form other than frm is the confirmation box.
                ProgramRunner.WaitFor(Function() Application.OpenForms.OfType(Of Form)().Any(Function(f) f IsNot frm))
                Dim box As Form = Application.OpenForms.OfType(Of Form)().First(Function(f) f IsNot frm)
                ' The modal loop keeps pumping messages, so box.Invoke can press the button on the
                ' blocked UI thread.
                box.Invoke(Sub() box.Controls.OfType(Of Button)().First(Function(b) b.Text = answer).PerformClick())
                ' EndInvoke returns once the click handler has finished after the box closes.
                frm.EndInvoke(click)
                ' Cancel leaves the connection up, so pnlControl stays enabled. OK disconnects, so
                ' it is disabled.
                Assert.Equal(answer = "Cancel", run.OnUi(Function() frm.pnlControl.Enabled))
            Next
            run.OnUi(Sub()
                         Assert.Equal("Σύνδεση με Arduino", frm.tsbConnect.Text)
                         Assert.Equal("Αποσυνδέθηκε.", frm.tslConnInfo.Text)
                         Assert.False(frm.timPing.Enabled)
                         Assert.True(frm.mtbCOMPort.Enabled)
                         Assert.False(frm.spSerial.IsOpen)
                     End Sub)
            ' Its resending stops with no error box, and takes up again once connected anew.
            Thread.Sleep(500)
            ' Only frm is open, so the throttle timer, still unacknowledged, raised no error box
            ' while disconnected.
            Assert.Equal({frm}, Application.OpenForms.OfType(Of Form)())
            Dim sent As Integer = Count(peer.Received, "T;30|")
            ' Connecting again through the same peer repeats the handshake. T;30 must then be sent
            ' again, because it was never acknowledged.
            Connect(run, peer)
            ProgramRunner.WaitFor(Function() Count(peer.Received, "T;30|") > sent)
        End Using
    End Sub
End Class
