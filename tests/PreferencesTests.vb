''' <summary>
''' Drives the preferences form through its controls and checks both what it shows and what it
''' writes back to config.xml. ShowPreferences opens the form under a FormWatcher. Save and Register
''' are clicked under a fresh watcher, whose returned texts are the message boxes shown, so a test
''' can assert the exact prompt. Config.xml is read before and after, to show that a refused save or
''' key leaves the file unchanged.
''' </summary>
Public Class PreferencesTests
    Inherits ProgramTest

    Private Function ShowPreferences() As frmPerference
        Dim frm As New frmPerference
        Call New FormWatcher().Run(AddressOf frm.Show)
        ' DoEvents lets queued load and layout messages finish before the caller reads the
        ' controls.
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub ToolsPreferencesShowsTheStoredSettings()
        Country = "Others"
        CountryCode = "+999"
        AutoLoadKeypad = False
        CreateRemindsXML()
        Dim shown As Object() = Nothing

        Using main As New frmReminds
            main.Show()
            Dim watcher As New FormWatcher()
            ' The menu creates frmPerference itself, so the watcher's callback is the only place
            ' to read its values; closing it there lets the click return.
            watcher.OnForm = Sub(frm)
                                 Dim prefs As frmPerference = DirectCast(frm, frmPerference)
                                 shown = {prefs.cboCountryCode.Text, prefs.txtCountryCode.Text, prefs.txtCountryCode.ReadOnly, prefs.chkAutoLoadKeypad.Checked}
                                 prefs.Close()
                             End Sub
            watcher.Run(AddressOf main.mnuPreferences.PerformClick)
        End Using

        ' The stored code stays editable because the country is Others, and the keypad box is
        ' unchecked.
        Assert.Equal(New Object() {"Others", "+999", False, False}, shown)
    End Sub

    <Fact>
    Public Sub PickingACountryFillsItsCodeAndOnlyOthersUnlocksIt()
        Using frm As frmPerference = ShowPreferences()
            frm.cboCountryCode.SelectedItem = "Others"
            Assert.False(frm.txtCountryCode.ReadOnly)

            frm.cboCountryCode.SelectedItem = "Japan"
            Assert.Equal("+81", frm.txtCountryCode.Text)
            Assert.True(frm.txtCountryCode.ReadOnly)

            ' The item text has a trailing space, so it must match the list entry exactly.
            frm.cboCountryCode.SelectedItem = "USA "
            Assert.Equal("+1", frm.txtCountryCode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveRewritesConfigForTheNextStart()
        Using frm As frmPerference = ShowPreferences()
            frm.cboCountryCode.SelectedItem = "Malaysia"
            frm.chkAutoLoadKeypad.Checked = False
            Assert.Equal({"Saved."}, New FormWatcher().Run(AddressOf frm.cmdSave.PerformClick))
        End Using
        ' With the globals cleared, the asserts below can pass only if LoadXMLFile reads the
        ' values back from the saved file.
        Country = "" : CountryCode = "" : AutoLoadKeypad = True

        LoadXMLFile()

        Assert.Equal({"Malaysia", "+60"}, {Country, CountryCode})
        Assert.False(AutoLoadKeypad)
    End Sub

    <Fact>
    Public Sub SaveRefusesOthersWithoutACodeAndKeepsTheFile()
        ' Writes the default config first, so there is a file to compare against.
        SaveXMLFile()
        Dim before As String = File.ReadAllText(cConfigPath)

        Using frm As frmPerference = ShowPreferences()
            frm.cboCountryCode.SelectedItem = "Others"
            frm.txtCountryCode.Text = ""
            Assert.Equal({"Country code empty or invalid."}, New FormWatcher().Run(AddressOf frm.cmdSave.PerformClick))
        End Using

        Assert.Equal(before, File.ReadAllText(cConfigPath))
    End Sub

    <Fact>
    Public Sub RegisterShowsTheDeviceIdAndRefusesTheKey()
        ' Only the first and last key parts are set, so each box is shown to be filled from its
        ' own part.
        keycode1 = "AB12C" : keycode5 = "99999"
        SaveXMLFile()
        Dim before As String = File.ReadAllText(cConfigPath)

        Using frm As frmPerference = ShowPreferences()
            frm.TabControl1.SelectedTab = frm.tabRegister
            Assert.Equal(GetDeviceID(), frm.lblDeviceId.Text)
            Assert.Equal({"AB12C", "", "", "", "99999"}, {frm.txtRegCode1.Text, frm.txtRegCode2.Text, frm.txtRegCode3.Text, frm.txtRegCode4.Text, frm.txtRegCode5.Text})
            Assert.Equal({"Invalid Product Serial Key."}, New FormWatcher().Run(AddressOf frm.btnRegister.PerformClick))
            Assert.True(frm.btnRegister.Enabled)
        End Using

        Assert.False(ProductRegistered)
        Assert.Equal(before, File.ReadAllText(cConfigPath))
    End Sub
End Class
