Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' Each test starts the program through ProgramRunner and waits for the named form to be shown.
''' Where a form name is passed as the program's argument, that is the form the test waits for. The
''' test then reads or drives the form on its UI thread through OnUi.
''' </summary>
Public Class FormTests
    <Fact>
    Public Sub MainWindowOpensIdle()
        ' No SerialPeer is created here, so the main form is checked before any COM9 link exists
        ' or any connection is tried.
        Using run As New ProgramRunner()
            Dim frm As frmMain = run.MainForm(Of frmMain)()
            run.OnUi(Sub()
                         Assert.False(frm.pnlControl.Enabled)
                         Assert.Equal("Σύνδεση με Arduino", frm.tsbConnect.Text)
                         Assert.Equal(Color.LimeGreen, frm.tsbConnect.BackColor)
                         Assert.Equal("COM9", frm.mtbCOMPort.Text)
                     End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TrackBarRowsTurnIntoTimeDifferences()
        Using run As New ProgramRunner("frmTBSpeedTest")
            Dim frm As frmTBSpeedTest = run.MainForm(Of frmTBSpeedTest)()
            ' OnScroll is not public on TrackBar, so reflection raises Scroll after Value is set,
            ' as a drag by the user would.
            Dim scroll As MethodInfo = GetType(TrackBar).GetMethod("OnScroll", BindingFlags.Instance Or BindingFlags.NonPublic)
            For Each value As Integer In {10, -20, 30}
                run.OnUi(Sub()
                             frm.tb.Value = value
                             scroll.Invoke(frm.tb, New Object() {EventArgs.Empty})
                         End Sub)
                ' The pause spaces the three scrolls apart so that the rows' second columns
                ' differ.
                Thread.Sleep(30)
            Next
            ' readTimes rereads the second column on each call, so it gives the values both before
            ' and after the button click.
            Dim readTimes As Func(Of Integer()) = Function() run.OnUi(Function() frm.lv.Items.Cast(Of ListViewItem)().Select(Function(r) CInt(r.SubItems(1).Text)).ToArray())
            Dim times As Integer() = readTimes()
            Assert.Equal({"10", "-20", "30"}, run.OnUi(Function() frm.lv.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray()))

            run.OnUi(Sub() frm.bt.PerformClick())
            ' After the click, the first row keeps its value and each later row holds its
            ' difference from the row before. For example, 100, 130 and 165 become 100, 30 and 35.
            Assert.Equal({times(0), times(1) - times(0), times(2) - times(1)}, readTimes())
        End Using
    End Sub

    <Fact>
    Public Sub YodaTestProducesAndConsumesTenItemsInOrder()
        Using run As New ProgramRunner("frmYodaTest")
            run.MainForm(Of frmYodaTest)()
            ProgramRunner.WaitFor(Function() run.Console.ToString().Contains("Consuming 9"), 30)
            Dim output As String = run.Console.ToString()
            Dim produced = Regex.Matches(output, "Producing (\d+)").Cast(Of Match)().Select(Function(m) CInt(m.Groups(1).Value))
            Dim consumed = Regex.Matches(output, "Consuming (\d+)").Cast(Of Match)().Select(Function(m) CInt(m.Groups(1).Value))
            ' Range(0, 10) is 0 to 9, so each item must appear exactly once and in order on both
            ' sides.
            Assert.Equal(Enumerable.Range(0, 10), produced)
            Assert.Equal(Enumerable.Range(0, 10), consumed)
        End Using
    End Sub

    <Fact>
    Public Sub MsdnTestWorkersEndAndReportTheirCounts()
        Using run As New ProgramRunner("frmMSDNTest")
            run.MainForm(Of frmMSDNTest)()
            ' The test waits for two summary lines, one from each worker, in either order. The
            ' following assertion only needs one of them to come right after "terminate...".
            ProgramRunner.WaitFor(Function() Regex.Matches(run.Console.ToString(), "(Producer thread: produced|Consumer Thread: consumed) \d+ items").Count = 2, 30)
            Assert.Matches("terminate\.\.\.\s+(Producer|Consumer)", run.Console.ToString())
        End Using
    End Sub
End Class
