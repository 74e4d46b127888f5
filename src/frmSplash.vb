''' <summary>
''' Shows a splash form whose timer, started on load, moves the progress bar up by 5 per tick and
''' wraps it back to the minimum. KillMe has an event-handler signature, and it fills the bar,
''' disposes the timer and closes the form.
''' </summary>
Public Class frmSplash

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Timer1.Enabled = True
		lblVersion.Text = "Version " & c_ApplicationVersion
	End Sub

	Private Sub frmSplash_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		Timer1.Enabled = False
	End Sub

	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		' The bar wraps only when Value exactly equals Maximum, so it restarts on the tick after
		' it reaches the top.
		If ProgressBar1.Value = ProgressBar1.Maximum Then
			ProgressBar1.Value = ProgressBar1.Minimum
		Else
			ProgressBar1.Value += 5
		End If

	End Sub

	Public Sub KillMe(ByVal o As Object, ByVal e As System.EventArgs)
		ProgressBar1.Value = ProgressBar1.Maximum
		Timer1.Dispose()
		Me.Close()
	End Sub

End Class
