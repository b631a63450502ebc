Public Class frmTBSpeedTest
	Private Sub tb_Scroll(sender As Object, e As EventArgs) Handles tb.Scroll
		Dim NewRecord As New ListViewItem
		Dim Stamp As DateTime = DateTime.Now
		NewRecord.Text = tb.Value
		' Milliseconds since the hour began, for example 12:03:04.567 gives 184567; the Tag keeps it.
		NewRecord.Tag = Stamp.Millisecond _
				+ Stamp.Second * 1000 _
				+ Stamp.Minute * 60000
		NewRecord.SubItems.Add(NewRecord.Tag)
		Me.lv.Items.Add(NewRecord)
		NewRecord.EnsureVisible()
	End Sub

	Private Sub bt_Click(sender As Object, e As EventArgs) Handles bt.Click
		Dim Counter As Integer = 0
		' Subtracts the absolute times kept in the Tags, so pressing again gives the same differences.
		For Counter = Me.lv.Items.Count - 1 To 1 Step -1
			Me.lv.Items(Counter).SubItems(1).Text = CInt(Me.lv.Items(Counter).Tag) - CInt(Me.lv.Items(Counter - 1).Tag)
		Next
	End Sub
End Class
