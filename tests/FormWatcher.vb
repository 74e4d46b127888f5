Imports System.Reflection

' Forms and message boxes share one thread here, so a test cannot wait on them directly: a timer
' answers each message box that opens while an action runs (keeping its text) and hands every other
' form that opens to OnForm.
Friend Class FormWatcher
    Public ReadOnly Texts As New List(Of String)
    Public OnForm As Action(Of Form)
    Private ReadOnly answers As Queue(Of DialogResult)
    Private ReadOnly seen As New List(Of Form)
    Private WithEvents tmrWatch As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        Me.answers = New Queue(Of DialogResult)(answers)
    End Sub

    Public Function Run(ByVal action As Action) As List(Of String)
        For Each frm As Form In Application.OpenForms
            seen.Add(frm)
        Next
        tmrWatch.Start()
        Try
            action()
        Finally
            tmrWatch.Stop()
        End Try
        Return Texts
    End Function

    Private Sub tmrWatch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrWatch.Tick
        For Each frm As Form In Application.OpenForms
            If frm.Visible AndAlso Not seen.Contains(frm) Then
                seen.Add(frm)
                If frm.GetType().Name = "MessageBoxForm" Then
                    Texts.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                    frm.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                ElseIf OnForm IsNot Nothing Then
                    OnForm(frm)
                End If
                Exit For
            End If
        Next
    End Sub
End Class

' Each test starts from the program's defaults, with no config.xml or reminds.xml.
Public MustInherit Class ProgramTest
    Protected Sub New()
        Country = "Singapore"
        CountryCode = "+65"
        AutoLoadKeypad = True
        ProductRegistered = False
        keycode1 = "" : keycode2 = "" : keycode3 = "" : keycode4 = "" : keycode5 = ""
        File.Delete(cConfigPath)
        File.Delete(cDBPath)
    End Sub

    ' Writes reminds.xml with one row for each (phone, status) pair, as the program saves it.
    Protected Shared Sub SaveReminds(ByVal ParamArray rows()() As String)
        CreateRemindsXML()
        For i As Integer = 0 To rows.Length - 1
            dsReminds.Tables(gREMINDS).Rows.Add(CStr(i + 1), "2026-12-15 10:00", rows(i)(0), "Café at " & i, rows(i)(1))
        Next
        SaveRemindsXML()
    End Sub
End Class
