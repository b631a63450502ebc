<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tbPitch = New System.Windows.Forms.TrackBar()
        Me.nudPitch = New System.Windows.Forms.NumericUpDown()
        Me.nudRoll = New System.Windows.Forms.NumericUpDown()
        Me.tbRoll = New System.Windows.Forms.TrackBar()
        Me.imlSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.nudYaw = New System.Windows.Forms.NumericUpDown()
        Me.tbYaw = New System.Windows.Forms.TrackBar()
        Me.nudThrottle = New System.Windows.Forms.NumericUpDown()
        Me.tbThrotlle = New System.Windows.Forms.TrackBar()
        Me.lblPitch = New System.Windows.Forms.Label()
        Me.lblRoll = New System.Windows.Forms.Label()
        Me.lblYaw = New System.Windows.Forms.Label()
        Me.lblThrottle = New System.Windows.Forms.Label()
        Me.spSerial = New System.IO.Ports.SerialPort(Me.components)
        Me.mtbCOMPort = New System.Windows.Forms.MaskedTextBox()
        Me.chkAnchor = New System.Windows.Forms.CheckBox()
        Me.bwConsumer = New System.ComponentModel.BackgroundWorker()
        Me.olvRestTraffic = New BrightIdeasSoftware.ObjectListView()
        Me.olcRTDirection = New BrightIdeasSoftware.OLVColumn()
        Me.olcRTData = New BrightIdeasSoftware.OLVColumn()
        Me.olcRTTime = New BrightIdeasSoftware.OLVColumn()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbConnect = New System.Windows.Forms.ToolStripButton()
        Me.tslPINGIn = New System.Windows.Forms.ToolStripLabel()
        Me.tsbPINGOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbLogPING = New System.Windows.Forms.ToolStripButton()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.timPingInOff = New System.Windows.Forms.Timer(Me.components)
        Me.timPingOutOff = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudPing = New System.Windows.Forms.NumericUpDown()
        Me.ssStatus = New System.Windows.Forms.StatusStrip()
        Me.tslConnInfo = New System.Windows.Forms.ToolStripLabel()
        Me.timPing = New System.Windows.Forms.Timer(Me.components)
        Me.timRPush = New System.Windows.Forms.Timer(Me.components)
        Me.lvRoll = New System.Windows.Forms.ListView()
        Me.chRAck = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chRData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvPitch = New System.Windows.Forms.ListView()
        Me.chPAck = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chPData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.timPPush = New System.Windows.Forms.Timer(Me.components)
        Me.timYPush = New System.Windows.Forms.Timer(Me.components)
        Me.timTPush = New System.Windows.Forms.Timer(Me.components)
        Me.lvYaw = New System.Windows.Forms.ListView()
        Me.chYAck = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chYData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvThrottle = New System.Windows.Forms.ListView()
        Me.chTAck = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chTData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlControl = New System.Windows.Forms.Panel()
        CType(Me.tbPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRoll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRoll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudYaw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbYaw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudThrottle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbThrotlle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.olvRestTraffic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        CType(Me.nudPing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssStatus.SuspendLayout()
        Me.pnlControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbPitch
        '
        Me.tbPitch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPitch.Location = New System.Drawing.Point(132, 30)
        Me.tbPitch.Maximum = 100
        Me.tbPitch.Minimum = -100
        Me.tbPitch.Name = "tbPitch"
        Me.tbPitch.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbPitch.Size = New System.Drawing.Size(45, 337)
        Me.tbPitch.TabIndex = 1
        Me.tbPitch.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'nudPitch
        '
        Me.nudPitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.nudPitch.Location = New System.Drawing.Point(3, 30)
        Me.nudPitch.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudPitch.Name = "nudPitch"
        Me.nudPitch.Size = New System.Drawing.Size(123, 26)
        Me.nudPitch.TabIndex = 2
        '
        'nudRoll
        '
        Me.nudRoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.nudRoll.Location = New System.Drawing.Point(183, 30)
        Me.nudRoll.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudRoll.Name = "nudRoll"
        Me.nudRoll.Size = New System.Drawing.Size(123, 26)
        Me.nudRoll.TabIndex = 5
        '
        'tbRoll
        '
        Me.tbRoll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbRoll.Location = New System.Drawing.Point(312, 30)
        Me.tbRoll.Maximum = 100
        Me.tbRoll.Minimum = -100
        Me.tbRoll.Name = "tbRoll"
        Me.tbRoll.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbRoll.Size = New System.Drawing.Size(45, 337)
        Me.tbRoll.TabIndex = 4
        Me.tbRoll.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'imlSmall
        '
        Me.imlSmall.ImageStream = CType(resources.GetObject("imlSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imlSmall.Images.SetKeyName(0, "IN")
        Me.imlSmall.Images.SetKeyName(1, "OUT")
        Me.imlSmall.Images.SetKeyName(2, "ACK")
        Me.imlSmall.Images.SetKeyName(3, "PENDING")
        Me.imlSmall.Images.SetKeyName(4, "UNK")
        Me.imlSmall.Images.SetKeyName(5, "BAD")
        Me.imlSmall.Images.SetKeyName(6, "COMMAND")
        '
        'nudYaw
        '
        Me.nudYaw.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.nudYaw.Location = New System.Drawing.Point(363, 30)
        Me.nudYaw.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudYaw.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nudYaw.Name = "nudYaw"
        Me.nudYaw.Size = New System.Drawing.Size(123, 26)
        Me.nudYaw.TabIndex = 8
        '
        'tbYaw
        '
        Me.tbYaw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbYaw.Location = New System.Drawing.Point(492, 30)
        Me.tbYaw.Maximum = 50
        Me.tbYaw.Minimum = -50
        Me.tbYaw.Name = "tbYaw"
        Me.tbYaw.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbYaw.Size = New System.Drawing.Size(45, 337)
        Me.tbYaw.TabIndex = 7
        Me.tbYaw.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'nudThrottle
        '
        Me.nudThrottle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.nudThrottle.Location = New System.Drawing.Point(543, 30)
        Me.nudThrottle.Name = "nudThrottle"
        Me.nudThrottle.Size = New System.Drawing.Size(123, 26)
        Me.nudThrottle.TabIndex = 11
        '
        'tbThrotlle
        '
        Me.tbThrotlle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbThrotlle.Location = New System.Drawing.Point(672, 30)
        Me.tbThrotlle.Maximum = 100
        Me.tbThrotlle.Name = "tbThrotlle"
        Me.tbThrotlle.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbThrotlle.Size = New System.Drawing.Size(45, 337)
        Me.tbThrotlle.TabIndex = 10
        Me.tbThrotlle.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'lblPitch
        '
        Me.lblPitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblPitch.Location = New System.Drawing.Point(3, 4)
        Me.lblPitch.Name = "lblPitch"
        Me.lblPitch.Size = New System.Drawing.Size(174, 23)
        Me.lblPitch.TabIndex = 12
        Me.lblPitch.Text = "Pitch"
        '
        'lblRoll
        '
        Me.lblRoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblRoll.Location = New System.Drawing.Point(183, 4)
        Me.lblRoll.Name = "lblRoll"
        Me.lblRoll.Size = New System.Drawing.Size(170, 23)
        Me.lblRoll.TabIndex = 13
        Me.lblRoll.Text = "Roll"
        '
        'lblYaw
        '
        Me.lblYaw.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblYaw.Location = New System.Drawing.Point(359, 4)
        Me.lblYaw.Name = "lblYaw"
        Me.lblYaw.Size = New System.Drawing.Size(178, 23)
        Me.lblYaw.TabIndex = 14
        Me.lblYaw.Text = "Yaw"
        '
        'lblThrottle
        '
        Me.lblThrottle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblThrottle.Location = New System.Drawing.Point(543, 4)
        Me.lblThrottle.Name = "lblThrottle"
        Me.lblThrottle.Size = New System.Drawing.Size(174, 23)
        Me.lblThrottle.TabIndex = 15
        Me.lblThrottle.Text = "Throttle"
        '
        'mtbCOMPort
        '
        Me.mtbCOMPort.Location = New System.Drawing.Point(56, 36)
        Me.mtbCOMPort.Mask = "\COM00"
        Me.mtbCOMPort.Name = "mtbCOMPort"
        Me.mtbCOMPort.Size = New System.Drawing.Size(100, 20)
        Me.mtbCOMPort.TabIndex = 3
        Me.mtbCOMPort.Text = "9"
        '
        'chkAnchor
        '
        Me.chkAnchor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAnchor.Checked = True
        Me.chkAnchor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAnchor.Location = New System.Drawing.Point(3, 384)
        Me.chkAnchor.Name = "chkAnchor"
        Me.chkAnchor.Size = New System.Drawing.Size(218, 20)
        Me.chkAnchor.TabIndex = 2
        Me.chkAnchor.Text = "Αγκύρωση του Roll στο Pitch."
        Me.chkAnchor.UseMnemonic = False
        Me.chkAnchor.UseVisualStyleBackColor = True
        '
        'bwConsumer
        '
        Me.bwConsumer.WorkerReportsProgress = True
        Me.bwConsumer.WorkerSupportsCancellation = True
        '
        'olvRestTraffic
        '
        Me.olvRestTraffic.AllColumns.Add(Me.olcRTDirection)
        Me.olvRestTraffic.AllColumns.Add(Me.olcRTData)
        Me.olvRestTraffic.AllColumns.Add(Me.olcRTTime)
        Me.olvRestTraffic.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvRestTraffic.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.olcRTDirection, Me.olcRTData, Me.olcRTTime})
        Me.olvRestTraffic.FullRowSelect = True
        Me.olvRestTraffic.GridLines = True
        Me.olvRestTraffic.Location = New System.Drawing.Point(738, 125)
        Me.olvRestTraffic.Name = "olvRestTraffic"
        Me.olvRestTraffic.ShowGroups = False
        Me.olvRestTraffic.Size = New System.Drawing.Size(302, 385)
        Me.olvRestTraffic.SmallImageList = Me.imlSmall
        Me.olvRestTraffic.TabIndex = 17
        Me.olvRestTraffic.UseCompatibleStateImageBehavior = False
        Me.olvRestTraffic.View = System.Windows.Forms.View.Details
        '
        'olcRTDirection
        '
        Me.olcRTDirection.AspectName = "Direction"
        Me.olcRTDirection.CellPadding = Nothing
        Me.olcRTDirection.MaximumWidth = 20
        Me.olcRTDirection.MinimumWidth = 20
        Me.olcRTDirection.Text = ""
        Me.olcRTDirection.Width = 20
        '
        'olcRTData
        '
        Me.olcRTData.AspectName = "Data"
        Me.olcRTData.CellPadding = Nothing
        Me.olcRTData.Text = "Δεδομένα:"
        Me.olcRTData.Width = 113
        '
        'olcRTTime
        '
        Me.olcRTTime.AspectName = "Timestamp"
        Me.olcRTTime.CellPadding = Nothing
        Me.olcRTTime.FillsFreeSpace = True
        Me.olcRTTime.Text = "Ώρα:"
        Me.olcRTTime.Width = 102
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbConnect, Me.tslPINGIn, Me.tsbPINGOut, Me.ToolStripSeparator1, Me.tsbLogPING})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsMain.Size = New System.Drawing.Size(1052, 25)
        Me.tsMain.TabIndex = 19
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbConnect
        '
        Me.tsbConnect.BackColor = System.Drawing.Color.LimeGreen
        Me.tsbConnect.Image = CType(resources.GetObject("tsbConnect.Image"), System.Drawing.Image)
        Me.tsbConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConnect.Name = "tsbConnect"
        Me.tsbConnect.Size = New System.Drawing.Size(133, 22)
        Me.tsbConnect.Text = "Σύνδεση με Arduino"
        '
        'tslPINGIn
        '
        Me.tslPINGIn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslPINGIn.BackColor = System.Drawing.SystemColors.Control
        Me.tslPINGIn.Name = "tslPINGIn"
        Me.tslPINGIn.Size = New System.Drawing.Size(49, 22)
        Me.tslPINGIn.Text = "PING IN"
        '
        'tsbPINGOut
        '
        Me.tsbPINGOut.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPINGOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPINGOut.Name = "tsbPINGOut"
        Me.tsbPINGOut.Size = New System.Drawing.Size(65, 22)
        Me.tsbPINGOut.Text = "PING OUT"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbLogPING
        '
        Me.tsbLogPING.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLogPING.Checked = True
        Me.tsbLogPING.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbLogPING.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbLogPING.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLogPING.Name = "tsbLogPING"
        Me.tsbLogPING.Size = New System.Drawing.Size(209, 22)
        Me.tsbLogPING.Text = "Καταγραφή κυκλοφορίας των PINGs"
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(12, 35)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(38, 20)
        Me.lblPort.TabIndex = 20
        Me.lblPort.Text = "Θύρα:"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(735, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(305, 21)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Λοιπή κυκλοφορία:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timPingInOff
        '
        Me.timPingInOff.Interval = 70
        '
        'timPingOutOff
        '
        Me.timPingOutOff.Interval = 70
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(162, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(167, 20)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Περίοδος PING (1000 - 7000ms):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPing
        '
        Me.nudPing.Location = New System.Drawing.Point(335, 37)
        Me.nudPing.Maximum = New Decimal(New Integer() {7000, 0, 0, 0})
        Me.nudPing.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudPing.Name = "nudPing"
        Me.nudPing.Size = New System.Drawing.Size(53, 20)
        Me.nudPing.TabIndex = 28
        Me.nudPing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudPing.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'ssStatus
        '
        Me.ssStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslConnInfo})
        Me.ssStatus.Location = New System.Drawing.Point(0, 525)
        Me.ssStatus.Name = "ssStatus"
        Me.ssStatus.Size = New System.Drawing.Size(1052, 22)
        Me.ssStatus.TabIndex = 37
        Me.ssStatus.Text = "StatusStrip1"
        '
        'tslConnInfo
        '
        Me.tslConnInfo.Name = "tslConnInfo"
        Me.tslConnInfo.Size = New System.Drawing.Size(508, 20)
        Me.tslConnInfo.Text = "Συνδέστε το Arduino στον υπολογιστή, πληκτρολογήστε την κατάλληλη θύρα και συνδεθε" & _
            "ίτε."
        '
        'timRPush
        '
        Me.timRPush.Interval = 50
        '
        'lvRoll
        '
        Me.lvRoll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvRoll.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chRAck, Me.chRData})
        Me.lvRoll.FullRowSelect = True
        Me.lvRoll.GridLines = True
        Me.lvRoll.Location = New System.Drawing.Point(183, 62)
        Me.lvRoll.Name = "lvRoll"
        Me.lvRoll.Size = New System.Drawing.Size(123, 305)
        Me.lvRoll.SmallImageList = Me.imlSmall
        Me.lvRoll.TabIndex = 38
        Me.lvRoll.UseCompatibleStateImageBehavior = False
        Me.lvRoll.View = System.Windows.Forms.View.Details
        '
        'chRAck
        '
        Me.chRAck.Text = ""
        Me.chRAck.Width = 24
        '
        'chRData
        '
        Me.chRData.Text = "Δεδομένα:"
        Me.chRData.Width = 75
        '
        'lvPitch
        '
        Me.lvPitch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvPitch.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chPAck, Me.chPData})
        Me.lvPitch.FullRowSelect = True
        Me.lvPitch.GridLines = True
        Me.lvPitch.Location = New System.Drawing.Point(3, 62)
        Me.lvPitch.Name = "lvPitch"
        Me.lvPitch.Size = New System.Drawing.Size(123, 305)
        Me.lvPitch.SmallImageList = Me.imlSmall
        Me.lvPitch.TabIndex = 39
        Me.lvPitch.UseCompatibleStateImageBehavior = False
        Me.lvPitch.View = System.Windows.Forms.View.Details
        '
        'chPAck
        '
        Me.chPAck.Text = ""
        Me.chPAck.Width = 24
        '
        'chPData
        '
        Me.chPData.Text = "Δεδομένα:"
        Me.chPData.Width = 75
        '
        'timPPush
        '
        Me.timPPush.Interval = 50
        '
        'timYPush
        '
        Me.timYPush.Interval = 50
        '
        'timTPush
        '
        Me.timTPush.Interval = 50
        '
        'lvYaw
        '
        Me.lvYaw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvYaw.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chYAck, Me.chYData})
        Me.lvYaw.FullRowSelect = True
        Me.lvYaw.GridLines = True
        Me.lvYaw.Location = New System.Drawing.Point(363, 62)
        Me.lvYaw.Name = "lvYaw"
        Me.lvYaw.Size = New System.Drawing.Size(123, 305)
        Me.lvYaw.SmallImageList = Me.imlSmall
        Me.lvYaw.TabIndex = 40
        Me.lvYaw.UseCompatibleStateImageBehavior = False
        Me.lvYaw.View = System.Windows.Forms.View.Details
        '
        'chYAck
        '
        Me.chYAck.Text = ""
        Me.chYAck.Width = 24
        '
        'chYData
        '
        Me.chYData.Text = "Δεδομένα:"
        Me.chYData.Width = 75
        '
        'lvThrottle
        '
        Me.lvThrottle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvThrottle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chTAck, Me.chTData})
        Me.lvThrottle.FullRowSelect = True
        Me.lvThrottle.GridLines = True
        Me.lvThrottle.Location = New System.Drawing.Point(543, 62)
        Me.lvThrottle.Name = "lvThrottle"
        Me.lvThrottle.Size = New System.Drawing.Size(123, 305)
        Me.lvThrottle.SmallImageList = Me.imlSmall
        Me.lvThrottle.TabIndex = 41
        Me.lvThrottle.UseCompatibleStateImageBehavior = False
        Me.lvThrottle.View = System.Windows.Forms.View.Details
        '
        'chTAck
        '
        Me.chTAck.Text = ""
        Me.chTAck.Width = 24
        '
        'chTData
        '
        Me.chTData.Text = "Δεδομένα:"
        Me.chTData.Width = 75
        '
        'pnlControl
        '
        Me.pnlControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlControl.Controls.Add(Me.lvThrottle)
        Me.pnlControl.Controls.Add(Me.chkAnchor)
        Me.pnlControl.Controls.Add(Me.lvPitch)
        Me.pnlControl.Controls.Add(Me.lvYaw)
        Me.pnlControl.Controls.Add(Me.tbPitch)
        Me.pnlControl.Controls.Add(Me.nudPitch)
        Me.pnlControl.Controls.Add(Me.lvRoll)
        Me.pnlControl.Controls.Add(Me.tbRoll)
        Me.pnlControl.Controls.Add(Me.nudRoll)
        Me.pnlControl.Controls.Add(Me.tbYaw)
        Me.pnlControl.Controls.Add(Me.nudYaw)
        Me.pnlControl.Controls.Add(Me.tbThrotlle)
        Me.pnlControl.Controls.Add(Me.nudThrottle)
        Me.pnlControl.Controls.Add(Me.lblPitch)
        Me.pnlControl.Controls.Add(Me.lblRoll)
        Me.pnlControl.Controls.Add(Me.lblYaw)
        Me.pnlControl.Controls.Add(Me.lblThrottle)
        Me.pnlControl.Location = New System.Drawing.Point(11, 96)
        Me.pnlControl.Name = "pnlControl"
        Me.pnlControl.Size = New System.Drawing.Size(718, 420)
        Me.pnlControl.TabIndex = 7
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1052, 547)
        Me.Controls.Add(Me.ssStatus)
        Me.Controls.Add(Me.nudPing)
        Me.Controls.Add(Me.mtbCOMPort)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.olvRestTraffic)
        Me.Controls.Add(Me.pnlControl)
        Me.Name = "frmMain"
        Me.Text = "Ardu-Comm Demo Area"
        CType(Me.tbPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRoll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRoll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudYaw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbYaw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudThrottle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbThrotlle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.olvRestTraffic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.nudPing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssStatus.ResumeLayout(False)
        Me.ssStatus.PerformLayout()
        Me.pnlControl.ResumeLayout(False)
        Me.pnlControl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPitch As System.Windows.Forms.TrackBar
    Friend WithEvents nudPitch As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRoll As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbRoll As System.Windows.Forms.TrackBar
    Friend WithEvents nudYaw As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbYaw As System.Windows.Forms.TrackBar
    Friend WithEvents nudThrottle As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbThrotlle As System.Windows.Forms.TrackBar
    Friend WithEvents lblPitch As System.Windows.Forms.Label
    Friend WithEvents lblRoll As System.Windows.Forms.Label
    Friend WithEvents lblYaw As System.Windows.Forms.Label
    Friend WithEvents lblThrottle As System.Windows.Forms.Label
    Friend WithEvents spSerial As System.IO.Ports.SerialPort
    Friend WithEvents chkAnchor As System.Windows.Forms.CheckBox
    Friend WithEvents mtbCOMPort As System.Windows.Forms.MaskedTextBox
    Friend WithEvents bwConsumer As System.ComponentModel.BackgroundWorker
    Friend WithEvents olvRestTraffic As BrightIdeasSoftware.ObjectListView
    Friend WithEvents olcRTData As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olcRTTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents olcRTDirection As BrightIdeasSoftware.OLVColumn
    Friend WithEvents imlSmall As System.Windows.Forms.ImageList
    Friend WithEvents timPingInOff As System.Windows.Forms.Timer
    Friend WithEvents timPingOutOff As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudPing As System.Windows.Forms.NumericUpDown
    Friend WithEvents tsbPINGOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ssStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents tslConnInfo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbLogPING As System.Windows.Forms.ToolStripButton
    Friend WithEvents timPing As System.Windows.Forms.Timer
    Friend WithEvents tslPINGIn As System.Windows.Forms.ToolStripLabel
    Friend WithEvents timRPush As System.Windows.Forms.Timer
    Friend WithEvents lvRoll As System.Windows.Forms.ListView
    Friend WithEvents chRAck As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRData As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvPitch As System.Windows.Forms.ListView
    Friend WithEvents chPAck As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPData As System.Windows.Forms.ColumnHeader
    Friend WithEvents timPPush As System.Windows.Forms.Timer
    Friend WithEvents timYPush As System.Windows.Forms.Timer
    Friend WithEvents timTPush As System.Windows.Forms.Timer
    Friend WithEvents lvYaw As System.Windows.Forms.ListView
    Friend WithEvents chYAck As System.Windows.Forms.ColumnHeader
    Friend WithEvents chYData As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvThrottle As System.Windows.Forms.ListView
    Friend WithEvents chTAck As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTData As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlControl As System.Windows.Forms.Panel

End Class
