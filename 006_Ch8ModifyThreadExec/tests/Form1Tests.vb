''' <summary>
''' Checks a form that keeps adding list lines on its own: after a wait, pause stops the growth, a
''' second pause click resumes it, and stop ends it.
''' </summary>
Public Class Form1Tests
	''' <summary>
	''' Pumps the message loop every 20 ms until the deadline, so the form can handle its queued
	''' updates while the test thread waits.
	''' </summary>
	Private Shared Sub Wait(ByVal milliseconds As Integer)
		Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
		While DateTime.Now < until
			Application.DoEvents()
			Thread.Sleep(20)
		End While
	End Sub

	<Fact>
	Public Sub LinesAreAddedPauseHoldsAndStopEnds()
		Dim form As New Ch8_ModifyThreadExec.Form1()
		form.Show()
		Dim list As ListBox = CType(form.Controls.Find("ListBox1", True)(0), ListBox)
		Dim pause As Button = CType(form.Controls.Find("btnPause", True)(0), Button)
		Dim [stop] As Button = CType(form.Controls.Find("btnStop", True)(0), Button)
		Wait(2500)
		Assert.True(list.Items.Count >= 2)
		pause.PerformClick()
		Dim held As Integer = list.Items.Count
		Wait(2200)
		Assert.Equal(held, list.Items.Count)
		pause.PerformClick()
		Wait(2200)
		Assert.True(list.Items.Count > held)
		[stop].PerformClick()
		Dim ended As Integer = list.Items.Count
		Wait(2200)
		Assert.Equal(ended, list.Items.Count)
		form.Close()
	End Sub
End Class
