Partial Class frmReminds
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents colStatus As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents mnuDeleteSent As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPreferences As System.Windows.Forms.MenuItem

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents gridReminds As System.Windows.Forms.DataGrid
	Friend WithEvents styleReminds As System.Windows.Forms.DataGridTableStyle
	Friend WithEvents colSerialNo As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents colDateTime As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents colPhoneNo As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents colMessage As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.gridReminds = New System.Windows.Forms.DataGrid
		Me.styleReminds = New System.Windows.Forms.DataGridTableStyle
		Me.colSerialNo = New System.Windows.Forms.DataGridTextBoxColumn
		Me.colDateTime = New System.Windows.Forms.DataGridTextBoxColumn
		Me.colPhoneNo = New System.Windows.Forms.DataGridTextBoxColumn
		Me.colMessage = New System.Windows.Forms.DataGridTextBoxColumn
		Me.btnCancel = New System.Windows.Forms.Button
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuDeleteSent = New System.Windows.Forms.MenuItem
		Me.mnuPreferences = New System.Windows.Forms.MenuItem
		Me.colStatus = New System.Windows.Forms.DataGridTextBoxColumn
		Me.gridReminds.Size = New System.Drawing.Size(240, 232)
		Me.gridReminds.TableStyles.Add(Me.styleReminds)
		Me.styleReminds.GridColumnStyles.Add(Me.colSerialNo)
		Me.styleReminds.GridColumnStyles.Add(Me.colDateTime)
		Me.styleReminds.GridColumnStyles.Add(Me.colPhoneNo)
		Me.styleReminds.GridColumnStyles.Add(Me.colMessage)
		Me.styleReminds.GridColumnStyles.Add(Me.colStatus)
		Me.styleReminds.MappingName = "REMINDS"
		Me.colSerialNo.HeaderText = "S/N"
		Me.colSerialNo.MappingName = "SerialNo"
		Me.colSerialNo.NullText = "(null)"
		Me.colSerialNo.Width = 25
		Me.colDateTime.HeaderText = "Date/Time"
		Me.colDateTime.MappingName = "DateTime"
		Me.colDateTime.NullText = "(null)"
		Me.colDateTime.Width = 125
		Me.colPhoneNo.HeaderText = "Phones"
		Me.colPhoneNo.MappingName = "PhoneNo"
		Me.colPhoneNo.NullText = "(null)"
		Me.colPhoneNo.Width = 100
		Me.colMessage.HeaderText = "Message"
		Me.colMessage.MappingName = "Message"
		Me.colMessage.NullText = "(null)"
		Me.colMessage.Width = 100
		Me.btnCancel.Location = New System.Drawing.Point(104, 240)
		Me.btnCancel.Size = New System.Drawing.Size(120, 24)
		Me.btnCancel.Text = "Cancel Reminder"
		Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
		Me.MenuItem1.MenuItems.Add(Me.mnuDeleteSent)
		Me.MenuItem1.MenuItems.Add(Me.mnuPreferences)
		Me.MenuItem1.Text = "Tools"
		Me.mnuDeleteSent.Text = "Delete Sent"
		Me.mnuPreferences.Text = "Preferences"
		Me.colStatus.HeaderText = "Status"
		Me.colStatus.MappingName = "Status"
		Me.colStatus.NullText = "(null)"
		Me.colStatus.Width = 75
		Me.BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.gridReminds)
		Me.MaximizeBox = False
		Me.Menu = Me.MainMenu1
		Me.MinimizeBox = False
		Me.Text = "Reminds"

	End Sub

End Class
