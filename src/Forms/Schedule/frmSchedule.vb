' Shows appointments for a chosen day, week, month or year in one grid and the upcoming ones
' ("Imminenti") in a second grid, with create, edit and delete done through the modal
' frmSchedule_Single dialog. The period combo and the previous/next buttons only move the two date
' pickers, and every picker change reaches Schedule_Fill through txtDate_ValueChanged. After a
' dialog returns OK, and after deletes, both grids are reloaded. The write permission checked at
' load enables the toolbar and context-menu buttons, and keyboard shortcuts only act when the
' matching button is enabled.
Namespace Forms.Schedule
Public Class frmSchedule

#Region "Property"
    Private m_id As Integer = 0
#End Region

#Region " Events "

    ''' <summary>
    ''' Setting the period index first runs cmbStep_SelectedIndexChanged whenever the index actually
    ''' changes, which sets the pickers to today and so fills the main grid; the upcoming grid is
    ''' filled here directly.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'periodo
        cmbStep.SelectedIndex = 0

        'fill
        Schedule_Expired_Fill()

        'secure
        Dim checkPermission As Boolean = DataPLAN_SDK.Rules.Security.Common.CheckPermission(PeopleLibrary.Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Write)
        ' One write check drives all six edit buttons, so toolbar and context menu stay in step,
        ' and the key shortcuts in frm_KeyDown follow the same flag.
        btnNew.Enabled = checkPermission
        btnModify.Enabled = checkPermission
        btnDelete.Enabled = checkPermission
        btnNewContext.Enabled = checkPermission
        btnModifyContext.Enabled = checkPermission
        btnDeleteContext.Enabled = checkPermission

    End Sub

    ''' <summary>
    ''' F2, F3 and Delete call the click handlers only through the Enabled test, so users without
    ''' write permission get no way round the disabled buttons.
    ''' </summary>
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Dispose()
            Case Keys.F2
                If btnModify.Enabled Then
                    btnModify_Click(btnModify, EventArgs.Empty)
                End If
            Case Keys.F3
                If btnNew.Enabled Then
                    btnNew_Click(btnNew, EventArgs.Empty)
                End If
            Case Keys.Delete
                If btnDelete.Enabled Then
                    btnDelete_Click(btnDelete, EventArgs.Empty)
                End If
        End Select
    End Sub

    Private Sub Schedule_Fill()
        Try
            ' Grid and toolbar are disabled while loading and re-enabled in Finally, so a failed
            ' load still leaves the form usable.
            DGW_Schedule.Enabled = False
            tsMain.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            Dim dt As PeopleLibrary.Data.Common.ScheduleDataTable
            ' In day mode the To picker is hidden, so From is passed as both bounds.
            If cmbStep.SelectedIndex = 0 Then
                dt = PeopleLibrary.Rules.Common.Schedule.GetList(cmbDateFrom.Value, cmbDateFrom.Value)
            Else
                dt = PeopleLibrary.Rules.Common.Schedule.GetList(cmbDateFrom.Value, cmbDateTo.Value)
            End If

            DGW_Schedule.DataSource = dt

            'Assegno il focus alla prima riga
            If DGW_Schedule.RowCount > 0 Then
                ' Selecting the first row gives Modify and Delete a target straight after a
                ' reload.
                DGW_Schedule.Rows(0).Selected = True
            End If

            'Contatore Appuntamenti
            lblScheduleCount.Text = "Appuntamenti: " & DGW_Schedule.RowCount

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW_Schedule.Enabled = True
            tsMain.Enabled = True
        End Try
    End Sub

    Private Sub Schedule_Expired_Fill()
        Try
            DGW_Schedule_Expired.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            ' The upcoming list takes no date range, so it is independent of the pickers.
            Dim dt As PeopleLibrary.Data.Common.ScheduleDataTable = PeopleLibrary.Rules.Common.Schedule.GetListExpired
            DGW_Schedule_Expired.DataSource = dt
            If DGW_Schedule_Expired.RowCount > 0 Then
                DGW_Schedule_Expired.Rows(0).Selected = True
            End If
            lblScheduleExpiredCount.Text = "Imminenti: " & DGW_Schedule_Expired.RowCount
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW_Schedule_Expired.Enabled = True
        End Try
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click, btnNewContext.Click
        ' Id 0 opens the dialog for a new appointment, defaulting to the From day without its time
        ' part.
        Dim frm As New frmSchedule_Single(0, cmbDateFrom.Value.Date)
        If frm.ShowDialog = DialogResult.OK Then
            Schedule_Fill()
            Schedule_Expired_Fill()
        End If
        frm = Nothing
    End Sub

    Private Sub btnModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModify.Click, btnModifyContext.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If DGW_Schedule.SelectedRows.Count = 0 Then
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
            Else
                Dim dgr As DataGridViewRow
                ' Each selected row opens its own dialog in turn, using cell 0 as the appointment
                ' id.
                For Each dgr In DGW_Schedule.SelectedRows

                    Dim frm As New frmSchedule_Single(CLng(dgr.Cells(0).Value), cmbDateFrom.Value.Date)
                    If frm.ShowDialog = DialogResult.OK Then
                        'Carico la griglia
                        Schedule_Fill()
                        Schedule_Expired_Fill()
                    End If
                    frm = Nothing

                Next
            End If
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click, btnDeleteContext.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If DGW_Schedule.SelectedRows.Count = 0 Then
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
            Else
                If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor

                    Dim dgr As DataGridViewRow
                    ' Every selected row is deleted before one reload of both grids.
                    For Each dgr In DGW_Schedule.SelectedRows
                        PeopleLibrary.Rules.Common.Schedule.Delete(CInt(dgr.Cells(0).Value), Nothing)
                    Next

                    'Carico la griglia
                    Schedule_Fill()
                    Schedule_Expired_Fill()

                End If
            End If
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The last day of the date's month: the month view ends there, whatever month was shown
    ''' before. DaysInMonth gives the last day, e.g. 29 for February 2024.
    ''' </summary>
    Private Function MonthEnd(ByVal day As Date) As Date
        Return New Date(day.Year, day.Month, DateTime.DaysInMonth(day.Year, day.Month))
    End Function

    Private Sub btnDayPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDayPrevious.Click
        Select Case cmbStep.SelectedIndex
            Case 0 '"giorno"
                ' In day mode To always follows From, so the range stays a single day.
                cmbDateFrom.Value = cmbDateFrom.Value.AddDays(-1)
                cmbDateTo.Value = cmbDateFrom.Value

            Case 1 '"settimana"
                cmbDateFrom.Value = cmbDateFrom.Value.AddDays(-7)
                cmbDateTo.Value = cmbDateTo.Value.AddDays(-7)

            Case 2 '"mese"
                ' Month mode recomputes the end instead of shifting it, e.g. From 1 Mar 2024
                ' becomes 1 Feb 2024 and To becomes 29 Feb 2024.
                cmbDateFrom.Value = cmbDateFrom.Value.AddMonths(-1)
                cmbDateTo.Value = MonthEnd(cmbDateFrom.Value)

            Case 3 '"anno"
                cmbDateFrom.Value = cmbDateFrom.Value.AddYears(-1)
                cmbDateTo.Value = cmbDateTo.Value.AddYears(-1)
        End Select
    End Sub

    Private Sub btnDayNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDayNext.Click
        Select Case cmbStep.SelectedIndex
            Case 0 '"giorno"
                cmbDateFrom.Value = cmbDateFrom.Value.AddDays(1)
                cmbDateTo.Value = cmbDateFrom.Value

            Case 1 '"settimana"
                ' Moving forward, To moves before From so From never passes To in between;
                ' otherwise txtDate_ValueChanged would clamp To to From. E.g. week 4–10 Mar
                ' becomes To 17 Mar, then From 11 Mar.
                cmbDateTo.Value = cmbDateTo.Value.AddDays(7)
                cmbDateFrom.Value = cmbDateFrom.Value.AddDays(7)

            Case 2 '"mese"
                ' MonthEnd works on the next month's date, so a 31-day month is followed correctly
                ' by a 30-day one.
                cmbDateTo.Value = MonthEnd(cmbDateFrom.Value.AddMonths(1))
                cmbDateFrom.Value = cmbDateFrom.Value.AddMonths(1)

            Case 3 '"anno"
                cmbDateTo.Value = cmbDateTo.Value.AddYears(1)
                cmbDateFrom.Value = cmbDateFrom.Value.AddYears(1)
        End Select
    End Sub

    Private Sub txtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDateFrom.ValueChanged, cmbDateTo.ValueChanged
        ' When From passes To, To is set equal to From and the method exits; that assignment
        ' raises ValueChanged again, and the second call does the fill, so a clamp still reloads
        ' the grid once.
        If cmbDateFrom.Value > cmbDateTo.Value Then
            cmbDateTo.Value = cmbDateFrom.Value
            Exit Sub
        End If
        Schedule_Fill()
    End Sub

    Private Sub cmbStep_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStep.SelectedIndexChanged

        lblDateFrom.Text = "Appuntamenti da:"
        lblDateTo.Visible = True
        cmbDateTo.Visible = True

        Select Case cmbStep.SelectedIndex
            Case 0 '"giorno"
                lblDateFrom.Text = "Appuntamenti per:"
                lblDateTo.Visible = False
                cmbDateTo.Visible = False
                cmbDateFrom.Value = Today
                cmbDateTo.Value = cmbDateFrom.Value

            Case 1 '"settimana"
                ' DayOfWeek counts Sunday as 0, so the general formula would move forward to the
                ' next Monday; Sunday goes back six days instead.
                If Today.DayOfWeek = DayOfWeek.Sunday Then
                    'Speziale che deve partire dal lunedi
                    cmbDateFrom.Value = Today.AddDays(-6)
                Else
                    ' Goes back to Monday, e.g. on a Wednesday (3) this adds -2 days, and To below
                    ' becomes the Sunday six days later.
                    cmbDateFrom.Value = Today.AddDays(-1 * (Today.DayOfWeek - 1))
                End If
                cmbDateTo.Value = cmbDateFrom.Value.AddDays(6)

            Case 2 '"mese"
                cmbDateFrom.Value = New Date(Today.Year, Today.Month, 1)
                cmbDateTo.Value = MonthEnd(cmbDateFrom.Value)

            Case 3 '"anno"
                cmbDateFrom.Value = New Date(Today.Year, 1, 1)
                cmbDateTo.Value = New Date(Today.Year, 12, 31)

        End Select

    End Sub

    Private Sub DGW_Schedule_Expired_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGW_Schedule_Expired.MouseDoubleClick
        Try
            DGW_Schedule_Expired.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            ' Cell 2 of the upcoming row holds its date; moving From there triggers a fill through
            ' the picker event, and the explicit fill below reloads the grid even when the date
            ' was already set.
            cmbDateFrom.Value = CDate(DGW_Schedule_Expired.SelectedRows(0).Cells(2).Value)
            Schedule_Fill()

            For Each r As DataGridViewRow In DGW_Schedule.Rows
                ' The matching row is found by comparing cell 0 of both grids, then it is selected
                ' and scrolled into view.
                If r.Cells(0).Value = DGW_Schedule_Expired.SelectedRows(0).Cells(0).Value Then
                    r.Selected = True
                    DGW_Schedule.FirstDisplayedScrollingRowIndex = r.Index
                    Exit For
                End If
            Next

            DGW_Schedule.Focus()

        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW_Schedule_Expired.Enabled = True
        End Try

    End Sub

#End Region

End Class
End Namespace
