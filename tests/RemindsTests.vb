''' <summary>
''' Opens frmReminds on reminds.xml rows written by SaveReminds and checks the grid, the Cancel
''' button and the Delete Sent menu. Each deletion is first answered No, to show the table is
''' unchanged, and then Yes. SavedPhones reloads the file from disk, so its checks show that
''' deletions were saved, not only made in memory.
''' </summary>
Public Class RemindsTests
    Inherits ProgramTest

    Private Function ShowReminds() As frmReminds
        Dim frm As New frmReminds
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function SavedPhones() As String()
        LoadExistingDB()
        ' Rows are told apart by phone number, which SaveReminds takes from each pair.
        Return dsReminds.Tables(gREMINDS).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(gPhone))).ToArray()
    End Function

    <Fact>
    Public Sub GridListsEachRowAndCancelIsOffUnregistered()
        SaveReminds({"91234567", gPending}, {"98765432", gSent})

        Using frm As frmReminds = ShowReminds()
            Assert.Equal({"S/N", "Date/Time", "Phones", "Message", "Status"},
                         frm.gridReminds.TableStyles(gREMINDS).GridColumnStyles.Cast(Of DataGridColumnStyle)().Select(Function(c) c.HeaderText))
            ' Row 1 holds the second pair: its serial is 2 because SaveReminds numbers rows from
            ' 1, while its message uses the zero-based index, giving "Café at 1".
            Assert.Equal({"2", "2026-12-15 10:00", "98765432", "Café at 1", gSent},
                         Enumerable.Range(0, 5).Select(Function(col) CStr(frm.gridReminds(1, col))))
            ' ProgramTest leaves ProductRegistered False, so Cancel starts disabled.
            Assert.False(frm.btnCancel.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CancelReminderRemovesTheCurrentRowOnlyAfterYes()
        ProductRegistered = True
        SaveReminds({"91234567", gPending}, {"98765432", gPending})

        Using frm As frmReminds = ShowReminds()
            Assert.True(frm.btnCancel.Enabled)
            ' Selecting row 1 makes the second phone the one removed, so only the first phone
            ' remains in the final check.
            frm.gridReminds.CurrentRowIndex = 1
            Dim texts As List(Of String) = New FormWatcher(DialogResult.No).Run(AddressOf frm.btnCancel.PerformClick)
            Assert.Equal({"Are you sure to deleted current row?"}, texts)
            Assert.Equal(2, dsReminds.Tables(gREMINDS).Rows.Count)

            Call New FormWatcher(DialogResult.Yes).Run(AddressOf frm.btnCancel.PerformClick)
        End Using

        Assert.Equal({"91234567"}, SavedPhones())
    End Sub

    <Fact>
    Public Sub CancelReminderWithNoCurrentRowAsksForOne()
        ProductRegistered = True
        CreateRemindsXML()

        Using frm As frmReminds = ShowReminds()
            Assert.Equal({"Please select a row to delete."}, New FormWatcher().Run(AddressOf frm.btnCancel.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteSentIsOnlyForARegisteredCopy()
        ' The copy is unregistered, so the menu only warns and the sent row stays on disk.
        SaveReminds({"91234567", gSent})

        Using frm As frmReminds = ShowReminds()
            Assert.Equal({"Option only valid for registered version."}, New FormWatcher().Run(AddressOf frm.mnuDeleteSent.PerformClick))
        End Using

        Assert.Equal({"91234567"}, SavedPhones())
    End Sub

    <Fact>
    Public Sub DeleteSentRemovesEverySentRowAfterYes()
        ProductRegistered = True
        SaveReminds({"91234567", gSent}, {"98765432", gPending}, {"90000000", gSent})

        Using frm As frmReminds = ShowReminds()
            Call New FormWatcher(DialogResult.No).Run(AddressOf frm.mnuDeleteSent.PerformClick)
            Assert.Equal(3, dsReminds.Tables(gREMINDS).Rows.Count)

            Call New FormWatcher(DialogResult.Yes).Run(AddressOf frm.mnuDeleteSent.PerformClick)
        End Using

        Assert.Equal({"98765432"}, SavedPhones())
    End Sub
End Class
