' Shows a splash screen, calls LoadXMLFile, creates an empty reminders list if none exists, then
' runs the main form. Once the main form appears, the splash's KillMe runs.
Imports System.IO

Module modMain

    Public Sub Main()
        Dim splash As New frmSplash
        Dim mainForm As frmReminds

        splash.Show()
        ' Lets the splash paint before the loading below holds the UI thread.
        Application.DoEvents()

        LoadXMLFile()

        ' frmReminds_Load reads reminds.xml, so a missing list is created empty.
        If Not File.Exists(cDBPath) Then
            CreateRemindsXML()
        End If

        mainForm = New frmReminds
        AddHandler mainForm.Shown, AddressOf splash.KillMe
        Application.Run(mainForm)
    End Sub

    Public Sub CreateRemindsXML()
        ' Replaces any existing dataset, so earlier rows in memory are dropped.
        dsReminds = New DataSet
        With dsReminds.Tables.Add(gREMINDS).Columns
            .Add(gSerialNo)
            .Add(gDateTime)
            .Add(gPhone)
            .Add(gMessage)
            .Add(gStatus)
        End With
        SaveRemindsXML()
    End Sub

End Module
