' Shows and edits the user's preferences: a country with its dialling code, an auto-load keypad
' option, and a five-part product serial key checked against the device ID. On load it fills the
' device ID label, the key boxes and the other controls from shared values kept outside this
' class. Saving first validates the country code, then deletes the XML settings file and writes it
' again after copying the control values back into those shared values. A successful registration
' sets the registered flag and then runs the same save path, so the accepted key is stored.
Option Explicit On 

Public Class frmPerference

    ''' <summary>
    ''' The device ID is loaded before anything else because registration later checks the key
    ''' against the label text.
    ''' </summary>
    Private Sub frmPerference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDeviceID()
        LoadProductSerialKeycode()
        Initialize()
    End Sub

    Private Sub cboCountryCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCountryCode.SelectedIndexChanged
        ' "Others" unlocks the code box so the user can type a code. Any other item fills in its
        ' code and locks the box. For example, choosing "Hong Kong" shows "+852". An item that no
        ' Case matches keeps the current text but still locks the box.
        If cboCountryCode.SelectedItem = "Others" Then
            txtCountryCode.ReadOnly = False
        Else
            Select Case cboCountryCode.SelectedItem
                Case Is = "Australia"
                    txtCountryCode.Text = "+61"
                Case Is = "Austria"
                    txtCountryCode.Text = "+43"
                Case Is = "Brazil"
                    txtCountryCode.Text = "+55"
                Case Is = "Brunei"
                    txtCountryCode.Text = "+673"
                Case Is = "Canada"
                    txtCountryCode.Text = "+1"
                Case Is = "China"
                    txtCountryCode.Text = "+86"
                Case Is = "France"
                    txtCountryCode.Text = "+33"
                Case Is = "Germany"
                    txtCountryCode.Text = "+49"
                Case Is = "Hong Kong"
                    txtCountryCode.Text = "+852"
                Case Is = "India"
                    txtCountryCode.Text = "+91"
                Case Is = "Indonesia"
                    txtCountryCode.Text = "+62"
                Case Is = "Japan"
                    txtCountryCode.Text = "+81"
                Case Is = "Korea North"
                    txtCountryCode.Text = "+850"
                Case Is = "Korea South"
                    txtCountryCode.Text = "+82"
                Case Is = "Macau"
                    txtCountryCode.Text = "+853"
                Case Is = "Malaysia"
                    txtCountryCode.Text = "+60"
                Case Is = "New Zealand"
                    txtCountryCode.Text = "+64"
                Case Is = "Philippines"
                    txtCountryCode.Text = "+63"
                Case Is = "Singapore"
                    txtCountryCode.Text = "+65"
                Case Is = "Sri Lanka"
                    txtCountryCode.Text = "+94"
                Case Is = "Swedan"
                    txtCountryCode.Text = "+46"
                Case Is = "Switzerland"
                    txtCountryCode.Text = "+41"
                Case Is = "Taiwan"
                    txtCountryCode.Text = "+886"
                Case Is = "Thailand"
                    txtCountryCode.Text = "+66"
                Case Is = "United Kingdom"
                    txtCountryCode.Text = "+44"
                ' Both spellings, with and without a trailing space, map to "+1".
                Case Is = "USA", Is = "USA "
                    txtCountryCode.Text = "+1"
                Case Is = "Australia"
                    txtCountryCode.Text = "+61"
            End Select
            txtCountryCode.ReadOnly = True
        End If
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim objCPSK As CGenericRegistration
        ' The key is the five boxes joined in order, with no separators, so each part must be
        ' typed exactly.
        Dim strKEyCode As String = txtRegCode1.Text & txtRegCode2.Text & txtRegCode3.Text & txtRegCode4.Text & txtRegCode5.Text
        objCPSK = New CGenericRegistration
        If objCPSK.IsKeyOK(strKEyCode, lblDeviceId.Text) Then
            MsgBox("Product Registration Successful.")
            lblRegisteration.Text = "Thank You for buying the product."
            ProductRegistered = True
            ' Calls the save handler directly so the key is written out. The registered flag is
            ' already set in memory before the save runs, even if validation then fails.
            cmdSave_Click(sender, System.EventArgs.Empty)
        Else
            MsgBox("Invalid Product Serial Key.", MsgBoxStyle.Exclamation)
        End If
        objCPSK = Nothing
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Validation throws before the file is deleted, so invalid input leaves the stored
            ' settings untouched. The Catch shows the message.
            Me.Validation()
            DeleteXMLFile()
            WriteXMLFile()
            ReInitialize()
            MsgBox("Saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub LoadDeviceID()
        Try
            lblDeviceId.Text = GetDeviceID()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub LoadProductSerialKeycode()
        txtRegCode1.Text = keycode1
        txtRegCode2.Text = keycode2
        txtRegCode3.Text = keycode3
        txtRegCode4.Text = keycode4
        txtRegCode5.Text = keycode5
        ' Once registered, the key boxes and the Register button are disabled so the stored key
        ' cannot be edited. Otherwise they stay editable.
        If ProductRegistered Then
            txtRegCode1.Enabled = False
            txtRegCode2.Enabled = False
            txtRegCode3.Enabled = False
            txtRegCode4.Enabled = False
            txtRegCode5.Enabled = False
            btnRegister.Enabled = False
            lblRegisteration.Text = "Thank You for buy the product."
        Else
        End If
    End Sub

    Private Sub Initialize()
        ' If this text matches a listed item, the combo's change handler may overwrite the code
        ' box. Assigning the stored code next makes the saved value the one shown.
        cboCountryCode.Text = Country
        txtCountryCode.Text = CountryCode
        chkAutoLoadKeypad.Checked = AutoLoadKeypad
    End Sub

    Private Sub Validation()
        ' Only "Others" with an empty code box is rejected, since every other choice fills the box
        ' itself.
        If cboCountryCode.Text = "Others" And txtCountryCode.Text = "" Then Throw New Exception("Country code empty or invalid.")
    End Sub

    Private Sub ReInitialize()
        CountryCode = txtCountryCode.Text
    End Sub

    ''' <summary>
    ''' All shared values are updated from the controls before SaveXMLFile is called.
    ''' </summary>
    Private Sub WriteXMLFile()
        keycode1 = txtRegCode1.Text
        keycode2 = txtRegCode2.Text
        keycode3 = txtRegCode3.Text
        keycode4 = txtRegCode4.Text
        keycode5 = txtRegCode5.Text
        Country = cboCountryCode.Text
        CountryCode = txtCountryCode.Text
        AutoLoadKeypad = chkAutoLoadKeypad.Checked
        SaveXMLFile()
    End Sub

End Class
