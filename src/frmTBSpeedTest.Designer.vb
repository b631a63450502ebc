Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTBSpeedTest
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
		Me.tb = New System.Windows.Forms.TrackBar()
		Me.lv = New System.Windows.Forms.ListView()
		Me.chData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.chTime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.bt = New System.Windows.Forms.Button()
		CType(Me.tb, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'tb
		'
		Me.tb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.tb.Location = New System.Drawing.Point(32, 12)
		Me.tb.Maximum = 100
		Me.tb.Minimum = -100
		Me.tb.Name = "tb"
		Me.tb.Orientation = System.Windows.Forms.Orientation.Vertical
		Me.tb.Size = New System.Drawing.Size(45, 436)
		Me.tb.TabIndex = 0
		Me.tb.TickStyle = System.Windows.Forms.TickStyle.TopLeft
		'
		'lv
		'
		Me.lv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chData, Me.chTime})
		Me.lv.FullRowSelect = True
		Me.lv.GridLines = True
		Me.lv.Location = New System.Drawing.Point(101, 12)
		Me.lv.Name = "lv"
		Me.lv.Size = New System.Drawing.Size(274, 388)
		Me.lv.TabIndex = 1
		Me.lv.UseCompatibleStateImageBehavior = False
		Me.lv.View = System.Windows.Forms.View.Details
		'
		'chData
		'
		Me.chData.Text = "Δεδομένα:"
		Me.chData.Width = 77
		'
		'chTime
		'
		Me.chTime.Text = "Ώρα:"
		Me.chTime.Width = 40
		'
		'bt
		'
		Me.bt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.bt.Location = New System.Drawing.Point(100, 406)
		Me.bt.Name = "bt"
		Me.bt.Size = New System.Drawing.Size(275, 42)
		Me.bt.TabIndex = 2
		Me.bt.Text = "Μετατροπή σε διαφορές ώρας"
		Me.bt.UseVisualStyleBackColor = True
		'
		'frmTBSpeedTest
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(387, 460)
		Me.Controls.Add(Me.bt)
		Me.Controls.Add(Me.lv)
		Me.Controls.Add(Me.tb)
		Me.Name = "frmTBSpeedTest"
		Me.Text = "frmTBSpeedTest"
		CType(Me.tb, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents tb As TrackBar
	Friend WithEvents lv As ListView
	Friend WithEvents chData As ColumnHeader
	Friend WithEvents chTime As ColumnHeader
	Friend WithEvents bt As Button
End Class
