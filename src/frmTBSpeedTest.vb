Public Class frmTBSpeedTest
	Private Sub tb_Scroll(sender As Object, e As EventArgs) Handles tb.Scroll
		Dim NewRecord As New ListViewItem
		NewRecord.Text = tb.Value
		' Milliseconds since the hour began, for example 12:03:04.567 gives 184567.
		NewRecord.SubItems.Add(DateTime.Now.Millisecond _
				+ DateTime.Now.Second * 1000 _
				+ DateTime.Now.Minute * 60000)
		Me.lv.Items.Add(NewRecord)
		NewRecord.EnsureVisible()
	End Sub

	Private Sub bt_Click(sender As Object, e As EventArgs) Handles bt.Click
		Dim Counter As Integer = 0
		' Runs backwards so each row subtracts its predecessor's still-absolute time.
		For Counter = Me.lv.Items.Count - 1 To 1 Step -1
			Me.lv.Items(Counter).SubItems(1).Text = CInt(Me.lv.Items(Counter).SubItems(1).Text) - CInt(Me.lv.Items(Counter - 1).SubItems(1).Text)
		Next
	End Sub
End Class
