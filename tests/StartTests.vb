<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartWritesDefaultsAndAnEmptyListThenSwapsSplashForReminds()
        ' Starts True, so the assert fails if frmReminds is never seen.
        Dim splashOpenWithReminds As Boolean = True
        Dim watcher As New FormWatcher()
        watcher.OnForm = Sub(frm)
                             If TypeOf frm Is frmReminds Then
                                 ' Main hooks KillMe to the main form's Shown event, so the splash
                                 ' should be closed by the time the watcher sees frmReminds.
                                 splashOpenWithReminds = Application.OpenForms.OfType(Of frmSplash)().Any()
                                 ' Closing the main form ends Application.Run, which lets Main,
                                 ' and with it watcher.Run, return.
                                 frm.Close()
                             End If
                         End Sub

        watcher.Run(AddressOf modMain.Main)

        Assert.False(splashOpenWithReminds)
        Dim config As String = File.ReadAllText(cConfigPath)
        Assert.Contains("<SerialKey key=""----"" />", config)
        Assert.Contains("<countryCode country=""Singapore"">+65</countryCode>", config)
        Assert.Contains("<Autokeypad auto=""True"" />", config)
        LoadExistingDB()
        Assert.Equal(0, dsReminds.Tables(gREMINDS).Rows.Count)
        Assert.Equal({gSerialNo, gDateTime, gPhone, gMessage, gStatus},
                     dsReminds.Tables(gREMINDS).Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
    End Sub

    <Fact>
    Public Sub StartReadsStoredSettingsAndRefusesTheStoredKey()
        Country = "Others"
        CountryCode = "+999"
        AutoLoadKeypad = False
        keycode1 = "AB12C" : keycode3 = "ZZ"
        SaveXMLFile()
        ' With the globals cleared after saving, every assert below depends on LoadXMLFile reading
        ' the file.
        Country = "" : CountryCode = "" : AutoLoadKeypad = True : keycode1 = "" : keycode3 = ""

        LoadXMLFile()

        Assert.Equal({"Others", "+999", "AB12C", "", "ZZ"}, {Country, CountryCode, keycode1, keycode2, keycode3})
        Assert.False(AutoLoadKeypad)
        ' Loading keeps ProductRegistered False even with a stored key.
        Assert.False(ProductRegistered)
    End Sub

    <Fact>
    Public Sub DeviceIdIsThisMachinesIdInTwoHexBlocks()
        Dim machineId As String = File.ReadAllText("/etc/machine-id").Trim().ToUpperInvariant()

        ' For example, a 32-digit machine id is split after its 16th digit into two upper-case
        ' blocks joined by a hyphen.
        Assert.Equal(machineId.Substring(0, 16) & "-" & machineId.Substring(16, 16), GetDeviceID())
    End Sub
End Class
