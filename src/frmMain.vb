' Drives a serial link to an Arduino. Four axis values (pitch, roll, yaw, throttle) are edited
' through paired trackbars and numeric boxes, sent as "header;value|" commands, and resent on a
' timer until a matching acknowledgement comes back. Incoming text is read on the serial port's
' event thread and handed to the shared InputQueue. A BackgroundWorker loop rebuilds it into
' "|"-terminated messages and reports each batch to ProgressChanged on the UI thread, which
' dispatches on the text before the first ";". A connection counts as made only when an H_SH reply
' arrives while ArduinoConnectPending is set; that is where the PING timer starts and the control
' panel is enabled.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.IO.Ports
Imports System.Threading
Imports BrightIdeasSoftware

''' <summary>
''' Holds state used from three threads: the UI thread (controls, timers, ProgressChanged), the
''' serial port's event thread (DataReceived) and the worker thread (InputConsumer); only InputQueue
''' and the reported arrays pass between them.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Delay from an edit to the first send of that axis value; PushToSerial then switches the
    ''' timer to REPEAT_INTERVAL.
    ''' </summary>
    Const PUSH_INTERVAL As Integer = 50
    ''' <summary>
    ''' Resend period for an unacknowledged axis value. Example: pitch set to 30 sends "P;30|" 50 ms
    ''' after the change, then again every 100 ms until "P;30" comes back while the slider still
    ''' reads 30.
    ''' </summary>
    Const REPEAT_INTERVAL As Integer = 100

    '================================= ΙΣΤΟΡΙΚΟ =================================
    Dim PitchHistory As New Collection(Of ControlPacket)
    ''' <summary>
    ''' Per-axis histories get one ControlPacket with flag False per command sent. Pitch and roll
    ''' append a second entry with flag True for each acknowledgement. Yaw and throttle instead set
    ''' IsAcknowledge on the last entry, so their histories stay index-aligned with the lvYaw and
    ''' lvThrottle rows.
    ''' </summary>
    Dim RollHistory As New Collection(Of ControlPacket)
    Dim YawHistory As New Collection(Of ControlPacket)
    Dim ThrottleHistory As New Collection(Of ControlPacket)
    ''' <summary>
    ''' Holds non-axis traffic: handshakes, PINGs, BAD reports, and unknown or malformed messages.
    ''' It is bound to olvRestTraffic in Load, and each addition is also passed to AddObject so the
    ''' list view shows it.
    ''' </summary>
    Dim RestTraffic As New Collection(Of GenericPacket)

    ''' <summary>
    ''' Shared so the hidden frmMain that runs InputConsumer reads what this form's DataReceived
    ''' produces. It is created in Load; the hidden form is never shown, so its Load never runs and
    ''' cannot replace it.
    ''' </summary>
    Shared InputQueue As ProducerConsumerCouple

    '================================= ΤΕΛΟΣ ΙΣΤΟΡΙΚΟΥ =================================

    Dim TestCounter As Integer = 0

    ''' <summary>
    ''' Becomes True only when an H_SH reply arrives while a connection is pending; PushToSerial
    ''' sends nothing while it is False.
    ''' </summary>
    Dim ArduinoConnected As Boolean
    ''' <summary>
    ''' Set from the start of SerialConnect until the H_SH reply arrives or the open fails; an H_SH
    ''' arriving while it is False is ignored.
    ''' </summary>
    Dim ArduinoConnectPending As Boolean

    '==========================================================================================
    '===================================== GUI METHODS ========================================
    '==========================================================================================
#Region " GUI METHODS "
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '================================= TRACKERS CHANGES =================================
    'Σε περίπτωση που αλλάξει ο tracker, αλλάζει ο nud.
    Private Sub tbPitch_Scroll(sender As Object, e As EventArgs) Handles tbPitch.Scroll
        'Αλλαγή στον nud:
        nudPitch.Value = tbPitch.Value

        ' Setting nudPitch.Value above also raises nudPitch_ValueChanged when the value differs,
        ' which pushes again. The duplicate only re-arms the same timer, and the tick reads
        ' tbPitch.Value at send time, so the latest position is what goes out.
        PitchPush()

        ' Αγκύρωση Pitch στο Roll:
        If chkAnchor.Checked Then
            ' A TrackBar.Value set from code raises no Scroll, so tbRoll_Scroll is called directly
            ' to sync nudRoll and push roll. Roll's range must cover pitch's values, since
            ' TrackBar.Value rejects anything outside Minimum..Maximum.
            tbRoll.Value = tbPitch.Value
            tbRoll_Scroll(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Reached from the Scroll event and from the pitch anchor with Nothing arguments, which it
    ''' does not use.
    ''' </summary>
    Private Sub tbRoll_Scroll(sender As Object, e As EventArgs) Handles tbRoll.Scroll
        'Αλλαγή στον nud:
        nudRoll.Value = tbRoll.Value

        RollPush()
    End Sub

    Private Sub tbYaw_Scroll(sender As Object, e As EventArgs) Handles tbYaw.Scroll
        'Αλλαγή στον nud:
        nudYaw.Value = tbYaw.Value

        YawPush()
    End Sub

    Private Sub tbThrotlle_Scroll(sender As Object, e As EventArgs) Handles tbThrotlle.Scroll
        'Αλλαγή στον nud:
        nudThrottle.Value = tbThrotlle.Value

        ThrottlePush()
    End Sub

    '================================= NUD CHANGES =================================
    'Σε περίπτωση που αλλάζει ο nud, αλλάζει ο tracker.
    Private Sub nudPitch_ValueChanged(sender As Object, e As EventArgs) Handles nudPitch.ValueChanged
        'Αλλαγή του tracker:
        tbPitch.Value = nudPitch.Value

        ' Setting tbPitch.Value raises no Scroll, so the two handlers do not loop. The Decimal
        ' from nudPitch is converted to Integer on assignment, and nudPitch's range has to fit the
        ' trackbar's or the assignment throws.
        PitchPush()

        ' Αγκύρωση Pitch στο Roll:
        If chkAnchor.Checked Then
            ' Assigning an unchanged value raises no ValueChanged, so nudRoll_ValueChanged is also
            ' called directly to make sure roll is pushed.
            nudRoll.Value = nudPitch.Value
            nudRoll_ValueChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub nudRoll_ValueChanged(sender As Object, e As EventArgs) Handles nudRoll.ValueChanged
        'Αλλαγή του tracker:
        tbRoll.Value = nudRoll.Value

        RollPush()
    End Sub

    Private Sub nudYaw_ValueChanged(sender As Object, e As EventArgs) Handles nudYaw.ValueChanged
        'Αλλαγή του tracker:
        tbYaw.Value = nudYaw.Value

        YawPush()
    End Sub

    Private Sub nudThrottle_ValueChanged(sender As Object, e As EventArgs) Handles nudThrottle.ValueChanged
        'Αλλαγή του tracker:
        tbThrotlle.Value = nudThrottle.Value

        ThrottlePush()
    End Sub

    ''' <summary>
    ''' Timer.Interval rejects values below 1, so nudPing's minimum has to be at least 1.
    ''' </summary>
    Private Sub nudPing_ValueChanged(sender As Object, e As EventArgs) Handles nudPing.ValueChanged
        'Αλλαγή του PING timer:
        timPing.Interval = nudPing.Value
    End Sub
#End Region
    '==========================================================================================
    '==================================== END OF GUI METHODS ==================================
    '==========================================================================================

    '==========================================================================================
    '=================================== FORM LOAD / DEMO =====================================
    '==========================================================================================
#Region " FORM LOAD / DEMO "
    ''' <summary>
    ''' Runs only for the visible form. InputQueue must exist before the first connection, because
    ''' DataReceived and InputConsumer both use it.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '========= Φόρτωση ProducerConsumerCouple για τα serial ports =========
        InputQueue = New ProducerConsumerCouple()

        'Σύνδεση των RestTraffic στο olv:
        Me.olvRestTraffic.SetObjects(RestTraffic)
        ' ImageGetter returns an image key per row, chosen from the packet's direction by
        ' olcRTDirection_Image.
        Me.olcRTDirection.ImageGetter = New ImageGetterDelegate(AddressOf Me.olcRTDirection_Image)
        ' Runs for each row as it is built and clears the row's main text.
        Me.olvRestTraffic.RowFormatter = New RowFormatterDelegate(AddressOf Me.olvRestTraffic_RowFormat)

        'Renderer του Arduino toolstrip
        Me.tsMain.Renderer = New CustomProfessionalRenderer()

        ' Starts disconnected with the control panel disabled, so no axis edit can happen until a
        ' handshake completes.
        ArduinoConnected = False
        ArduinoConnectPending = False
        tsbConnect.Text = "Σύνδεση με Arduino"
        tsbConnect.BackColor = Drawing.Color.LimeGreen

        tslConnInfo.Text = "Συνδέστε το Arduino στον υπολογιστή, πληκτρολογήστε την κατάλληλη θύρα και συνδεθείτε."
        pnlControl.Enabled = False

        ' Οι διάφορες αρχικές τιμές του form μπορούν να καθοριστούν σε αυτό το σημείο.
    End Sub

    Private Sub frmMain_DoubleClick(sender As Object, e As EventArgs) Handles MyBase.DoubleClick
        'Ανά πάσα στιγμή, με διπλό κλικ στο form, εμφανίζεται ένας μετρητής για σκοπούς debugging / testing.
        MsgBox("Test Counter: " & TestCounter)
    End Sub
#End Region

    '==========================================================================================
    '=========================== SERIAL PORT COMMUNICATION ====================================
    '==========================================================================================
#Region " SERIAL PORT COMMUNICATION "
    '================================= CONNECTION / DISCONNECTION =================================
    Private Sub tsbConnect_Click(sender As Object, e As EventArgs) Handles tsbConnect.Click
        If ArduinoConnected Then
            ' Disconnects only on OK; the default button is Cancel.
            Select Case MsgBox("Αποσύνδεση από το Arduino;", MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question)
                Case MsgBoxResult.Ok
                    SerialDisconnect()
            End Select
        Else
            Try
                ' This form is never shown; it only hosts InputConsumer on the worker thread.
                ' Because InputQueue is Shared, it reads what this form's port produces. While the
                ' worker still serves an earlier connection, no new one is made.
                Dim frmm As frmMain = If(bwConsumer.IsBusy, Nothing, New frmMain)
                ' RunWorkerAsync throws while the worker is busy. Since InputConsumer's loop has
                ' no exit, every connection after the first takes the Catch path, which still
                ' connects and leaves the running consumer in place.
                bwConsumer.RunWorkerAsync(frmm)
                SerialConnect()
            Catch ex As Exception
                SerialConnect()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Starts a connection without completing it: the state stays pending until
    ''' bwConsumer_ProgressChanged sees the H_SH reply.
    ''' </summary>
    Private Sub SerialConnect()
        Try
            ArduinoConnectPending = True
            tsbConnect.BackColor = Drawing.Color.Orange

            mtbCOMPort.Enabled = False

            tslConnInfo.ForeColor = Drawing.Color.DarkOrange
            tslConnInfo.Text = "Σύνδεση σε εξέλιξη..."
            ' Opens at 9600 baud on whatever name the user typed; an invalid or busy name makes
            ' Open throw, which lands in the Catch.
            spSerial.BaudRate = 9600
            spSerial.PortName = mtbCOMPort.Text
            spSerial.Open()
            ' SerialSend handles its own exceptions, so a failed handshake write never reaches the
            ' Catch below.
            SerialSend("H_SH", True)
        Catch
            ' Undoes the pending state and the UI so the user can correct the port name and retry.
            ArduinoConnectPending = False
            spSerial.Close()
            tsbConnect.BackColor = Drawing.Color.LimeGreen
            mtbCOMPort.Enabled = True

            tslConnInfo.ForeColor = Drawing.Color.Red
            tslConnInfo.BackColor = Drawing.Color.RoyalBlue
            tslConnInfo.Text = "Δεν ήταν δυνατή η σύνδεση! Ελέγξτε αν ο αριθμός θύρας είναι σωστός."
        End Try
    End Sub

    ''' <summary>
    ''' Stops PINGs, closes the port and resets the UI. Push timers are left as they are, and
    ''' PushToSerial skips sending while ArduinoConnected is False.
    ''' </summary>
    Private Sub SerialDisconnect()
        timPing.Enabled = False
        Try
            spSerial.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & "Το χειριστήριο είναι αποσυνδεδεμένο.", MsgBoxStyle.Critical)
        End Try

        ArduinoConnected = False
        tsbConnect.Text = "Σύνδεση με Arduino"
        tsbConnect.BackColor = Drawing.Color.LimeGreen
        mtbCOMPort.Enabled = True
        tslConnInfo.ForeColor = SystemColors.ControlText
        tslConnInfo.Text = "Αποσυνδέθηκε."
        ' Disabling the panel blocks further axis edits until the next handshake.
        pnlControl.Enabled = False
    End Sub

    '================================= SERIAL PORT SEND =================================
    'Αποστολή μηνύματος στο Serial Port:
    Public Sub SerialSend(ByVal str As String, ByVal IsRestTraffic As Boolean)
        Try
            ' Every message ends with "|", the same delimiter InputConsumer splits incoming data
            ' on.
            spSerial.Write(str & "|")

            ' Only rest traffic is logged here; axis commands are recorded by PushToSerial in
            ' their own histories.
            If IsRestTraffic Then
                RestTraffic.Add(New GenericPacket(GenericPacket.PacketInfo.Outgoing, str, Date.Now))
                ' Adding the last element keeps the ObjectListView in step with RestTraffic, and
                ' EnsureVisible scrolls to it.
                olvRestTraffic.AddObject(RestTraffic(RestTraffic.Count - 1))
                olvRestTraffic.EnsureVisible(RestTraffic.Count - 1)
            End If
        Catch ex As System.IO.IOException
            ' An I/O error on write is treated as a lost link and disconnects.
            SerialDisconnect()
        Catch ex As Exception
            ' Other failures, such as writing to a closed port, are only reported.
            MsgBox("Send Serial: " & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    '================================= SERIAL PORT PRODUCER / CONSUMER =================================
    'Invoke Method:
    Private Sub bwConsumer_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwConsumer.DoWork
        ' The argument is the hidden frmMain from tsbConnect_Click. The loop runs on that instance
        ' but reports through this form's bwConsumer, so ProgressChanged is handled here, on the
        ' UI thread.
        Dim frmm As frmMain = CType(e.Argument, frmMain)
        frmm.InputConsumer(Me.bwConsumer, e)
    End Sub

    'First-Level Consumer (gets information from Producer Method and sends the message to Second-Level Consumer):
    Public Sub InputConsumer(ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Keeps an unfinished trailing message between chunks. It lives as long as the loop, which
        ' spans disconnects and reconnects.
        Dim PreviousData As String = ""

        While True
            ' Each chunk is whatever ReadExisting returned, so chunk edges do not line up with
            ' message boundaries.
            Dim msg As String = InputQueue.Consume()
            Console.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "First-Level Consuming: " & msg)

            '===================== INPUT PRE-PROCESSING: =====================
            msg = PreviousData + msg
            ' Empty entries are dropped, so repeated or leading "|" produce no messages. Example:
            ' leftover "R;2" plus the chunk "0|P;1" gives "R;20|P;1", which splits into "R;20" and
            ' "P;1".
            Dim msgs() As String = msg.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)

            ' No entries means the combined text was empty or only "|". PreviousData never holds a
            ' "|", so it was empty then and stays empty.
            If msgs.Length > 0 Then
                If msg.EndsWith("|") Then
                    'Every message must end with a |. 
                    'If the msg ends with a |, there is no part left to assign to the next consume (disrupted message).
                    PreviousData = ""
                    Worker.ReportProgress(0, msgs)
                Else
                    'If there is no | at the end, the last element (which is not complete) is assigned for the next consume.
                    PreviousData = msgs(msgs.Length - 1)

                    ' Continuing the example, "P;1" is kept for the next chunk and only "R;20" is
                    ' reported. A chunk holding one unfinished message reports an empty array,
                    ' which ProgressChanged loops over zero times.
                    Worker.ReportProgress(0, msgs.Take(msgs.Length - 1).ToArray())
                End If
            End If

        End While
    End Sub

    'Second-Level Consumer:
    Private Sub bwConsumer_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwConsumer.ProgressChanged
        ' Runs on the UI thread, so it can touch controls and the histories that the push timers
        ' also use.
        Dim msgs As String() = CType(e.UserState, String())
        Dim i As Integer = 0

        For i = 0 To msgs.Length - 1
            Console.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Second-Level Consuming: " & msgs(i))

            ' The text is split on ";": element 0 selects the case, and element 1 carries the
            ' value for axis acknowledgements and BAD reports.
            Dim msg As String() = msgs(i).Split(";".ToCharArray())

            ' An exception for one message is logged in the Catch, and the loop moves on to the
            ' next. Causes include a missing value field, a non-numeric value, or an
            ' acknowledgement arriving while its history is empty.
            Try
                Select Case msg(0)
                    Case "H_SH"
                        ' A reply when no connection is pending is ignored, so a repeated H_SH
                        ' does not rerun this setup.
                        If ArduinoConnectPending Then
                            ArduinoConnectPending = False
                            ArduinoConnected = True
                            tsbConnect.Text = "Αποσύνδεση από Arduino"
                            tsbConnect.BackColor = Drawing.Color.IndianRed
                            tslConnInfo.ForeColor = Drawing.Color.Lime
                            tslConnInfo.BackColor = SystemColors.Control
                            tslConnInfo.Text = "Συνδέθηκε."
                            RestTraffic.Add(New GenericPacket(GenericPacket.PacketInfo.Incoming, "H_SH", Date.Now))
                            olvRestTraffic.AddObject(RestTraffic(RestTraffic.Count - 1))
                            olvRestTraffic.EnsureVisible(RestTraffic.Count - 1)
                            ' PINGs and the control panel start only once the link is confirmed.
                            timPing.Enabled = True
                            pnlControl.Enabled = True
                        End If

                    Case "PING"
                        ' Flashes the incoming PING indicator; timPingInOff clears it on its next
                        ' tick.
                        tslPINGIn.BackColor = Drawing.Color.Orange
                        timPingInOff.Enabled = True
                        ' PINGs are logged only while the toolbar toggle is checked.
                        If tsbLogPING.Checked Then
                            RestTraffic.Add(New GenericPacket(GenericPacket.PacketInfo.Incoming, "PING", Date.Now))
                            olvRestTraffic.AddObject(RestTraffic(RestTraffic.Count - 1))
                            olvRestTraffic.EnsureVisible(RestTraffic.Count - 1)
                        End If

                    Case "P"
                        '===================== Διαχείριση PITCH ACK: =====================
                        If PitchHistory(PitchHistory.Count - 1).Data = CInt(msg(1)) AndAlso tbPitch.Value = CInt(msg(1)) Then
                            ' The ACK matches the last value sent and the slider, so resending
                            ' stops. An ACK for an older value, or a newer slider value still to
                            ' be sent, leaves the timer running.
                            timPPush.Enabled = False
                        End If
                        ' The acknowledgement is appended as its own entry, so a repeated ACK for
                        ' the same value compares against this entry and matches again.
                        PitchHistory.Add(New ControlPacket(True, msg(1)))
                        ' Each ACK adds a row with the ACK image, so lvPitch lists commands and
                        ' acknowledgements in arrival order.
                        Dim lva As ListViewItem = New ListViewItem("", "ACK")
                        lva.SubItems.Add(msg(1))
                        lvPitch.Items.Add(lva)
                        lva.EnsureVisible()

                    ' Same handling as pitch: the timer stops only when the ACK matches both the
                    ' last history entry and the slider.
                    Case "R"
                        '===================== Διαχείριση ROLL ACK: =====================
                        If RollHistory(RollHistory.Count - 1).Data = CInt(msg(1)) AndAlso tbRoll.Value = CInt(msg(1)) Then
                            timRPush.Enabled = False
                        End If
                        RollHistory.Add(New ControlPacket(True, msg(1)))
                        Dim lva As ListViewItem = New ListViewItem("", "ACK")
                        lva.SubItems.Add(msg(1))
                        lvRoll.Items.Add(lva)
                        lva.EnsureVisible()

                    ' Yaw acknowledgements are matched only against the last command; a mismatched
                    ' ACK is dropped without a log entry or a new row.
                    Case "Y"
                        '===================== Διαχείριση YAW ACK: =====================
                        If CInt(msg(1)) = YawHistory(YawHistory.Count - 1).Data Then
                            ' If the slider has already moved on, the timer keeps running so the
                            ' newer value is still sent.
                            If tbYaw.Value = CInt(msg(1)) Then timYPush.Enabled = False
                            YawHistory(YawHistory.Count - 1).IsAcknowledge = True
                            ' The history index addresses the list view row because PushToSerial
                            ' adds one of each per command, and this case adds neither.
                            lvYaw.Items(YawHistory.Count - 1).ImageKey = "ACK"
                        End If

                    ' Same handling as yaw, applied to throttle.
                    Case "T"
                        '===================== Διαχείριση THROTTLE ACK: =====================
                        If CInt(msg(1)) = ThrottleHistory(ThrottleHistory.Count - 1).Data Then
                            If tbThrotlle.Value = CInt(msg(1)) Then timTPush.Enabled = False
                            ThrottleHistory(ThrottleHistory.Count - 1).IsAcknowledge = True
                            lvThrottle.Items(ThrottleHistory.Count - 1).ImageKey = "ACK"
                        End If

                    Case "BAD"
                        ' msg(1) is the payload of the BAD report; a BAD without ";" throws and is
                        ' logged through the Catch instead.
                        RestTraffic.Add(New GenericPacket(GenericPacket.PacketInfo.BadTransmission, msg(1), Date.Now))
                        olvRestTraffic.AddObject(RestTraffic(RestTraffic.Count - 1))
                        olvRestTraffic.EnsureVisible(RestTraffic.Count - 1)

                    Case Else
                        'Το "BAD" μήνυμα σε περίπτωση Exception φαίνεται στο catch.
                        RestTraffic.Add(New GenericPacket(GenericPacket.PacketInfo.Incoming, "Μήνυμα:" & msgs(i), Date.Now))
                        ' Unknown headers are logged with the whole original message text.
                        olvRestTraffic.AddObject(RestTraffic(RestTraffic.Count - 1))
                        olvRestTraffic.EnsureVisible(RestTraffic.Count - 1)
                End Select

            Catch ex As Exception
                RestTraffic.Add(New GenericPacket(GenericPacket.PacketInfo.BadTransmission, "Σφάλμα:" & msgs(i), Date.Now))
                olvRestTraffic.AddObject(RestTraffic(RestTraffic.Count - 1))
                olvRestTraffic.EnsureVisible(RestTraffic.Count - 1)
            End Try
        Next
    End Sub

    'Producer:
    Private Sub SerialPort_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles spSerial.DataReceived
        ' Raised on a secondary thread by SerialPort, not on the UI thread, so it only reads and
        ' enqueues; parsing is left to InputConsumer.
        Dim s As String = spSerial.ReadExisting()
        InputQueue.Produce(s)
        Console.WriteLine("Producing: " & s)
    End Sub

#End Region
    '==========================================================================================
    '============================ END OF SERIAL PORT COMMUNICATION ============================
    '==========================================================================================

    '==========================================================================================
    '=============================== OBJECT LIST VIEW METHODS =================================
    '==========================================================================================
#Region " OBJECT LIST VIEW METHODS "
    '================================= ObjectListView Fields' Formatting and Calculations =================================
    Public Function olcRTDirection_Image(ByVal Data As Object) As Object
        'Διαχείριση εικονιδίου του GenericPacket:
        Try
            ' Returns an image key, not an image. Every kind other than Incoming or Outgoing,
            ' BadTransmission included, gets BAD.
            If CType(Data, GenericPacket).Info = GenericPacket.PacketInfo.Incoming Then
                Return "IN"
            ElseIf CType(Data, GenericPacket).Info = GenericPacket.PacketInfo.Outgoing Then
                Return "OUT"
            Else
                Return "BAD"
            End If
        Catch ex As Exception
            ' A row that is not a GenericPacket gets an empty key.
            Return ""
        End Try
    End Function

    '================================= OLV RowFormatter Method =================================
    Public Sub olvRestTraffic_RowFormat(ByVal Row As OLVListItem)
        '================= Κενό οθόνης πριν εμφανιστεί το κείμενο στο cell =================
        Row.Text = ""
    End Sub
#End Region
    '==========================================================================================
    '============================= END OF OBJECT LIST VIEW METHODS ============================
    '==========================================================================================

    '==========================================================================================
    '===================================== TIMERS OVERALL =====================================
    '==========================================================================================
#Region " TIMERS OVERALL "
    '================================= PING Timer =================================
    'Εναλλαγή καταγραφής PINGs στο πρόσθετο στοιχείο του toolstrip:
    Private Sub tsbLogPING_Click(sender As Object, e As EventArgs) Handles tsbLogPING.Click
        ' SerialSend calls for PING read Checked to decide whether to log.
        Me.tsbLogPING.Checked = Not Me.tsbLogPING.Checked
    End Sub

    ''' <summary>
    ''' Ticks at the nudPing interval while connected. The outgoing indicator turns green, and
    ''' timPingOutOff restores it on its next tick.
    ''' </summary>
    Private Sub timPing_Tick(sender As Object, e As EventArgs) Handles timPing.Tick
        tsbPINGOut.BackColor = Drawing.Color.LimeGreen

        SerialSend("PING", Me.tsbLogPING.Checked)
        timPingOutOff.Enabled = True
    End Sub
    ''' <summary>
    ''' Sends one PING by hand without flashing the indicator.
    ''' </summary>
    Private Sub tsbPINGOut_Click(sender As Object, e As EventArgs) Handles tsbPINGOut.Click
        SerialSend("PING", Me.tsbLogPING.Checked)
    End Sub

    '================================= PING IN & OUT indicators =================================
    Private Sub timPingOutOff_Tick(sender As Object, e As EventArgs) Handles timPingOutOff.Tick
        tsbPINGOut.BackColor = SystemColors.Control
        ' Acts as a one-shot: it disables itself after restoring the colour.
        timPingOutOff.Enabled = False
    End Sub
    Private Sub timPingInOff_Tick(sender As Object, e As EventArgs) Handles timPingInOff.Tick
        tslPINGIn.BackColor = SystemColors.Control
        timPingInOff.Enabled = False
    End Sub


    '================================= PUSH to Serial (Timers) =================================
#Region " PUSH TO SERIAL (TIMERS) "
    ''' <summary>
    ''' Each push sets the axis timer to the short first-send delay and enables it; the timer then
    ''' keeps ticking until an acknowledgement disables it.
    ''' </summary>
    Public Sub PitchPush()
        timPPush.Interval = PUSH_INTERVAL
        timPPush.Enabled = True
    End Sub
    Public Sub RollPush()
        timRPush.Interval = PUSH_INTERVAL
        timRPush.Enabled = True
    End Sub
    Public Sub YawPush()
        timYPush.Interval = PUSH_INTERVAL
        timYPush.Enabled = True
    End Sub
    Public Sub ThrottlePush()
        timTPush.Interval = PUSH_INTERVAL
        timTPush.Enabled = True
    End Sub

    ''' <summary>
    ''' Each tick sends the slider's current value, not the value it had when the edit was made.
    ''' </summary>
    Private Sub timPPush_Tick(sender As Object, e As EventArgs) Handles timPPush.Tick
        PushToSerial("P", tbPitch.Value, PitchHistory, lvPitch, timPPush)
    End Sub
    Private Sub timRPush_Tick(sender As Object, e As EventArgs) Handles timRPush.Tick
        PushToSerial("R", tbRoll.Value, RollHistory, lvRoll, timRPush)
    End Sub
    Private Sub timYPush_Tick(sender As Object, e As EventArgs) Handles timYPush.Tick
        PushToSerial("Y", tbYaw.Value, YawHistory, lvYaw, timYPush)
    End Sub
    Private Sub timTPush_Tick(sender As Object, e As EventArgs) Handles timTPush.Tick
        PushToSerial("T", tbThrotlle.Value, ThrottleHistory, lvThrottle, timTPush)
    End Sub

    ''' <summary>
    ''' Shared by all four axis timers. It sends "header;value|", records an unacknowledged
    ''' ControlPacket and a COMMAND row, then switches the timer to REPEAT_INTERVAL so the value is
    ''' resent until an ACK stops the timer. Example: header "Y" and value 12 send "Y;12|".
    ''' </summary>
    Private Sub PushToSerial(ByVal header As String, ByVal value As Integer, ByRef HistoryList As Collection(Of ControlPacket), ByRef lv As ListView, ByRef tim As System.Windows.Forms.Timer)
        ' Nothing goes to a closed port; the timer stays enabled, so the value goes out after the
        ' next handshake.
        If Not ArduinoConnected Then Exit Sub

        ' Not logged as rest traffic; the history and list view below record it instead.
        SerialSend(header & ";" & value, False)

        ' One history entry and one row are added per send, resends included, which lets yaw and
        ' throttle acknowledgements find the row by history index.
        HistoryList.Add(New ControlPacket(False, value))

        Dim lvi As ListViewItem = New ListViewItem("", "COMMAND")
        lvi.SubItems.Add(value)
        lv.Items.Add(lvi)
        lvi.EnsureVisible()

        ' Later ticks come every REPEAT_INTERVAL; only an ACK in bwConsumer_ProgressChanged or a
        ' new push changes that.
        tim.Interval = REPEAT_INTERVAL
    End Sub
#End Region
#End Region
    '==========================================================================================
    '=============================== END OF TIMERS OVERALL ====================================
    '==========================================================================================

End Class
