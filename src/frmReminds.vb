Option Strict Off
Option Explicit On

Public Class frmReminds

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	Private Sub mnuDeleteSent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteSent.Click
		Dim dRow As DataRow

		If Not ProductRegistered Then
			MsgBox("Option only valid for registered version.", MsgBoxStyle.Information)
			Exit Sub
		End If

		If MsgBox("Delete all sent reminders? ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
			Exit Sub
		End If

		' Select returns an array of the matching rows, so removing them from the table does not
		' disturb this loop.
		For Each dRow In dsReminds.Tables(gREMINDS).Select(gStatus & " = '" & gSent & "'")
			dsReminds.Tables(gREMINDS).Rows.Remove(dRow)
		Next

		SaveRemindsXML()

	End Sub

	Private Sub frmReminds_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The data must be loaded before binding, because the grid reads dsReminds.Tables(0).
		LoadExistingDB()
		gridReminds.DataSource = dsReminds.Tables(0)

		'=== button only enabled if the product has been registered ===

		btnCancel.Enabled = ProductRegistered
	End Sub

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		' The grid has no current row when CurrentRowIndex is -1, or when it stands on the grid's
		' new-row line past the list's rows, as with an empty list.
		If gridReminds.CurrentRowIndex < 0 Or gridReminds.CurrentRowIndex >= dsReminds.Tables(gREMINDS).Rows.Count Then
			MsgBox("Please select a row to delete.", MsgBoxStyle.Exclamation)
			Exit Sub
		End If

		If MsgBox("Are you sure to deleted current row?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

		dsReminds.Tables(gREMINDS).Rows.RemoveAt(gridReminds.CurrentRowIndex)

		SaveRemindsXML()
	End Sub

	Private Sub mnuPreferences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreferences.Click
		Dim frm As New frmPerference

		frm.ShowDialog()
		frm.Dispose()
	End Sub
End Class
