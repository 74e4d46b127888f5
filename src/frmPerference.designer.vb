Option Explicit On 

Partial Class frmPerference
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cboCountryCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCountryCode As System.Windows.Forms.TextBox
    Friend WithEvents tabRegister As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDeviceId As System.Windows.Forms.Label
    Friend WithEvents txtRegCode1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRegCode5 As System.Windows.Forms.TextBox
    Friend WithEvents txtRegCode4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRegCode3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRegCode2 As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblRegisteration As System.Windows.Forms.Label
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkAutoLoadKeypad As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkAutoLoadKeypad = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cboCountryCode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCountryCode = New System.Windows.Forms.TextBox
        Me.tabRegister = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDeviceId = New System.Windows.Forms.Label
        Me.txtRegCode1 = New System.Windows.Forms.TextBox
        Me.txtRegCode5 = New System.Windows.Forms.TextBox
        Me.txtRegCode4 = New System.Windows.Forms.TextBox
        Me.txtRegCode3 = New System.Windows.Forms.TextBox
        Me.txtRegCode2 = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblRegisteration = New System.Windows.Forms.Label
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.TabControl1.Controls.Add(Me.tabGeneral)
        Me.TabControl1.Controls.Add(Me.tabRegister)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(242, 272)
        Me.tabGeneral.Controls.Add(Me.Panel2)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 4)
        Me.tabGeneral.Size = New System.Drawing.Size(234, 238)
        Me.tabGeneral.Text = "General"
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.chkAutoLoadKeypad)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cmdSave)
        Me.Panel2.Controls.Add(Me.cboCountryCode)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtCountryCode)
        Me.Panel2.Size = New System.Drawing.Size(240, 256)
        Me.chkAutoLoadKeypad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.chkAutoLoadKeypad.Location = New System.Drawing.Point(16, 104)
        Me.chkAutoLoadKeypad.Size = New System.Drawing.Size(16, 20)
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(32, 107)
        Me.Label4.Text = "Auto-Load Keypad."
        Me.cmdSave.Location = New System.Drawing.Point(136, 160)
        Me.cmdSave.Size = New System.Drawing.Size(72, 32)
        Me.cmdSave.Text = "Save"
        Me.cboCountryCode.DisplayMember = "Singapore"
        Me.cboCountryCode.Items.Add("Australia")
        Me.cboCountryCode.Items.Add("Austria")
        Me.cboCountryCode.Items.Add("Brazil")
        Me.cboCountryCode.Items.Add("Brunei")
        Me.cboCountryCode.Items.Add("Canada")
        Me.cboCountryCode.Items.Add("China")
        Me.cboCountryCode.Items.Add("France")
        Me.cboCountryCode.Items.Add("Germany")
        Me.cboCountryCode.Items.Add("Hong Kong")
        Me.cboCountryCode.Items.Add("India")
        Me.cboCountryCode.Items.Add("Indonesia")
        Me.cboCountryCode.Items.Add("Japan")
        Me.cboCountryCode.Items.Add("Korea North")
        Me.cboCountryCode.Items.Add("Korea South")
        Me.cboCountryCode.Items.Add("Macau")
        Me.cboCountryCode.Items.Add("Malaysia")
        Me.cboCountryCode.Items.Add("New Zealand")
        Me.cboCountryCode.Items.Add("Philippines")
        Me.cboCountryCode.Items.Add("Singapore")
        Me.cboCountryCode.Items.Add("Sri Lanka")
        Me.cboCountryCode.Items.Add("Swedan")
        Me.cboCountryCode.Items.Add("Switzerland")
        Me.cboCountryCode.Items.Add("Taiwan")
        Me.cboCountryCode.Items.Add("Thailand")
        Me.cboCountryCode.Items.Add("United Kingdom")
        Me.cboCountryCode.Items.Add("USA ")
        Me.cboCountryCode.Items.Add("Others")
        Me.cboCountryCode.Location = New System.Drawing.Point(24, 40)
        Me.cboCountryCode.Size = New System.Drawing.Size(192, 22)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Text = "Country Code:"
        Me.txtCountryCode.Location = New System.Drawing.Point(24, 64)
        Me.txtCountryCode.ReadOnly = True
        Me.txtCountryCode.Size = New System.Drawing.Size(56, 22)
        Me.txtCountryCode.Text = "+65"
        Me.tabRegister.Controls.Add(Me.Panel4)
        Me.tabRegister.Location = New System.Drawing.Point(4, 4)
        Me.tabRegister.Size = New System.Drawing.Size(234, 246)
        Me.tabRegister.Text = "Register"
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.lblDeviceId)
        Me.Panel4.Controls.Add(Me.txtRegCode1)
        Me.Panel4.Controls.Add(Me.txtRegCode5)
        Me.Panel4.Controls.Add(Me.txtRegCode4)
        Me.Panel4.Controls.Add(Me.txtRegCode3)
        Me.Panel4.Controls.Add(Me.txtRegCode2)
        Me.Panel4.Controls.Add(Me.btnRegister)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.lblRegisteration)
        Me.Panel4.Size = New System.Drawing.Size(240, 256)
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.Text = "Authentication Code:"
        Me.lblDeviceId.Location = New System.Drawing.Point(8, 24)
        Me.lblDeviceId.Size = New System.Drawing.Size(200, 32)
        Me.lblDeviceId.Text = "XXXX-XXXX-XXXX-XXXX"
        Me.txtRegCode1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtRegCode1.Location = New System.Drawing.Point(8, 80)
        Me.txtRegCode1.MaxLength = 5
        Me.txtRegCode1.Size = New System.Drawing.Size(40, 21)
        Me.txtRegCode1.Text = ""
        Me.txtRegCode5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtRegCode5.Location = New System.Drawing.Point(168, 80)
        Me.txtRegCode5.MaxLength = 5
        Me.txtRegCode5.Size = New System.Drawing.Size(40, 21)
        Me.txtRegCode5.Text = ""
        Me.txtRegCode4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtRegCode4.Location = New System.Drawing.Point(128, 80)
        Me.txtRegCode4.MaxLength = 5
        Me.txtRegCode4.Size = New System.Drawing.Size(40, 21)
        Me.txtRegCode4.Text = ""
        Me.txtRegCode3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtRegCode3.Location = New System.Drawing.Point(88, 80)
        Me.txtRegCode3.MaxLength = 5
        Me.txtRegCode3.Size = New System.Drawing.Size(40, 21)
        Me.txtRegCode3.Text = ""
        Me.txtRegCode2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtRegCode2.Location = New System.Drawing.Point(48, 80)
        Me.txtRegCode2.MaxLength = 5
        Me.txtRegCode2.Size = New System.Drawing.Size(40, 21)
        Me.txtRegCode2.Text = ""
        Me.btnRegister.Location = New System.Drawing.Point(144, 112)
        Me.btnRegister.Size = New System.Drawing.Size(72, 24)
        Me.btnRegister.Text = "Register"
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Text = "Product Serial Key:"
        Me.lblRegisteration.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblRegisteration.ForeColor = System.Drawing.Color.Red
        Me.lblRegisteration.Location = New System.Drawing.Point(8, 152)
        Me.lblRegisteration.Size = New System.Drawing.Size(200, 32)
        Me.lblRegisteration.Text = "This is an evaluation copy. You can only send up to 30 reminders."
        Me.lblRegisteration.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(242, 272)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Text = "Preferences"
    End Sub

#End Region
End Class
