Partial Class frmSplash
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblVersion = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.Timer1 = New System.Windows.Forms.Timer
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
		Me.lblVersion.Location = New System.Drawing.Point(40, 128)
		Me.lblVersion.Size = New System.Drawing.Size(160, 20)
		Me.lblVersion.Text = "Version 0.0.0"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold)
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(56, 16)
		Me.Label1.Size = New System.Drawing.Size(128, 24)
		Me.Label1.Text = "Welcome "
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold)
		Me.Label2.ForeColor = System.Drawing.Color.White
		Me.Label2.Location = New System.Drawing.Point(48, 72)
		Me.Label2.Size = New System.Drawing.Size(136, 40)
		Me.Label2.Text = "iREMIND"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label3.ForeColor = System.Drawing.Color.Red
		Me.Label3.Location = New System.Drawing.Point(24, 208)
		Me.Label3.Size = New System.Drawing.Size(192, 24)
		Me.Label3.Text = "System loading . . . Please wait."
		Me.ProgressBar1.Location = New System.Drawing.Point(8, 232)
		Me.ProgressBar1.Size = New System.Drawing.Size(224, 8)
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
		Me.Label6.Location = New System.Drawing.Point(32, 176)
		Me.Label6.Size = New System.Drawing.Size(200, 24)
		Me.Label6.Text = "http:\\www.company.example"
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
		Me.Label4.Location = New System.Drawing.Point(32, 160)
		Me.Label4.Size = New System.Drawing.Size(168, 24)
		Me.Label4.Text = "Example Company Pte Ltd"
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
		Me.Label5.ForeColor = System.Drawing.Color.White
		Me.Label5.Location = New System.Drawing.Point(104, 48)
		Me.Label5.Size = New System.Drawing.Size(40, 20)
		Me.Label5.Text = "TO"
		Me.BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		Me.ControlBox = False
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.ProgressBar1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblVersion)
		Me.Text = "iRemind"

	End Sub

End Class
