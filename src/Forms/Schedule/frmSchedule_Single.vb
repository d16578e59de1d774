' Edits or inserts one appointment in the schedule. The constructor binds the contact and
' reminder-day combos, then either loads an existing row through Fill or proposes a free slot
' through GetFreeHour. Which path it takes, and whether btnSave_Click later calls Modify or
' AddNew, both depend on the shared m_Id. Saving copies the controls into a new one-row
' ScheduleDataTable. The hour text boxes are re-parsed against cmbDate whenever they are
' validated, and fall back to a proposed slot when the text cannot be parsed.
Imports xPlanToolkit.Common.DataTable.Utility
Imports xPlanToolkit.Windows.ControlUtility
Imports xPlanToolkit.Windows.Form.MessageBox

Namespace Forms.Schedule
Public Class frmSchedule_Single

#Region " Private declarations "

    ''' <summary>
    ''' Greater than zero means an existing appointment to modify; zero or less means a new one to
    ''' insert.
    ''' </summary>
    Private m_Id As Long

#End Region

#Region " Constructor sub "

    Public Sub New(ByVal id As Long, ByVal DateCurrent As Date)

        InitializeComponent()

        ' Both combos are bound before Fill runs, because Fill looks up the stored reminder day
        ' inside cmbRemindersDay.
        Call cmbName_Fill()
        Call cmbRemindersDay_Fill()

        m_Id = id
        ' The date is set before GetFreeHour, which reads the appointments for cmbDate.Value.
        cmbDate.Value = DateCurrent
        ' The first period is the default, and Fill may replace it with the stored one.
        cmbPeriod.SelectedIndex = 0

        If (m_Id > 0) Then
            Text = "Modifica l'appuntamento..."
            Call Fill()
        Else
            Text = "Inserimento nuovo appuntamento..."
            Call GetFreeHour()
        End If

    End Sub

#End Region

#Region " Keydown Handles "

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then

            ' Yes goes through the normal save path, so the "Sei sicuro?" confirmation is asked
            ' again; Cancel leaves the form open.
            Select Case Dialog.Show("Salvare le modifiche?", "Uscita...", MessageBoxButtons.YesNoCancel, Dialog.Icon.Question)
                Case DialogResult.Yes : Call btnSave_Click(btnSave, System.EventArgs.Empty)
                Case DialogResult.No : Me.Close()
            End Select

        End If

    End Sub

#End Region

#Region " Private methods "

    Private Sub Fill()

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Only the first returned row is used; if none is found, the exception is shown and
            ' the form keeps its defaults.
            Dim drTmp As Data.Common.ScheduleRow = Rules.Common.Schedule.GetSingle(m_Id, Nothing)(0)

            cmbDate.Value = drTmp.HourFrom.Date
            txtHourFrom.Text = FormatDateTime(drTmp.HourFrom, DateFormat.ShortTime)
            txtHourTo.Text = FormatDateTime(drTmp.HourTo, DateFormat.ShortTime)
            txtName.Text = drTmp.Name
            txtReason.Text = drTmp.Reason
            txtSite.Text = drTmp.Site

            chkReminders.Checked = drTmp.Reminders
            ' The reminder day is looked up only when reminders are on; otherwise the combo keeps
            ' its first bound item.
            If (chkReminders.Checked) Then xPlanToolkit.Windows.ControlUtility.ComboBox.FindByValue(cmbRemindersDay, CStr(drTmp.RemindersDay))

            xPlanToolkit.Windows.ControlUtility.ComboBox.FindByText(cmbPeriod, drTmp.Period)

        Catch ex As Exception
            Call Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region " Save click "

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try

            If (Dialog.Show("Sei sicuro?", Text, MessageBoxButtons.YesNo, Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes) Then

                Me.Cursor = Cursors.WaitCursor

                Dim dtTmp As New Data.Common.ScheduleDataTable
                Dim drTmp As Data.Common.ScheduleRow = dtTmp.NewRow

                ' Get data from repository *****************************************
                drTmp.HourFrom = DateTime.Parse(cmbDate.Value & " " & txtHourFrom.Text)
                ' An unparsable hour throws into the Catch below, which reports the error and
                ' overwrites both hour boxes with a proposed slot.
                drTmp.HourTo = DateTime.Parse(cmbDate.Value & " " & txtHourTo.Text)
                drTmp.Id = m_Id
                drTmp.Name = txtName.Text
                drTmp.Period = cmbPeriod.SelectedItem
                drTmp.Reminders = chkReminders.Checked

                If (chkReminders.Checked) Then
                    ' When reminders are off, RemindersDay is stored as 0, whatever the disabled
                    ' combo shows.
                    drTmp.RemindersDay = cmbRemindersDay.SelectedValue
                Else
                    drTmp.RemindersDay = 0
                End If

                drTmp.Site = txtSite.Text
                drTmp.Reason = txtReason.Text

                ' The Rules methods take a table, so the row must be added to it before saving.
                dtTmp.Rows.Add(drTmp)

                ' Save **************************************************************
                If (m_Id > 0) Then
                    ' An Id above zero updates the existing record; otherwise the row is inserted.
                    ' DialogResult becomes OK only when the call does not throw.
                    Rules.Common.Schedule.Modify(dtTmp, Nothing)
                Else
                    Rules.Common.Schedule.AddNew(dtTmp, Nothing)
                End If

                ' Set the result ****************************************************
                DialogResult = Windows.Forms.DialogResult.OK

            End If

        Catch ex As Exception
            Call Dialog.Show(ex)
            ' After a failed save the typed hours are replaced by a freshly computed free slot.
            Call GetFreeHour()
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region " Cmb name fill "

    Private Sub cmbName_Fill()

        Try

            ' Instance and fill ************************************************
            Dim dtTmp As Data.Common.AddressBook_CompleteDataTable = Rules.Common.AddressBook.GetList(Nothing)

            ' Add to the top an empty row
            Call InsertRowEmpty(dtTmp, dtTmp.IdColumn.Caption, dtTmp.NameCompleteColumn.Caption)

            ' ComboBox bind ****************************************************
            cmbName.DisplayMember = dtTmp.NameCompleteColumn.Caption
            ' Column captions are used as binding member names, so they must match the column
            ' names seen through DataRowView.
            cmbName.ValueMember = dtTmp.IdColumn.Caption

            ' Load data into the data source ***********************************
            cmbName.DataSource = dtTmp

        Catch ex As Exception
            Call Dialog.Show(ex)
        End Try

    End Sub

#End Region

#Region " Cmb date reminders fill "

    Private Sub cmbRemindersDay_Fill()

        Try

            ' Instance and fill ************************************************
            Dim dtTmp As Data.Common.RemindersDayDataTable = Rules.Common.RemindersDay.GetList()

            ' ComboBox bind ****************************************************
            cmbRemindersDay.DisplayMember = dtTmp.DescriptionColumn.Caption
            ' The Day column is the value member, which Save reads into RemindersDay and Fill
            ' matches as text.
            cmbRemindersDay.ValueMember = dtTmp.DayColumn.Caption

            ' Load data into the data source ***********************************
            cmbRemindersDay.DataSource = dtTmp

        Catch ex As Exception
            Call Dialog.Show(ex)
        End Try

    End Sub

#End Region

#Region " Get free hour "

    Private Sub GetFreeHour()

        Try
            ' Asks for a single day, since both bounds are the same date. The walk below treats
            ' table order as start-time order.
            Dim dtTmp As Data.Common.ScheduleDataTable = Rules.Common.Schedule.GetList(cmbDate.Value, cmbDate.Value)
            ' With no appointments that day, the proposal is 07:00 to 08:00.
            Dim dtFrom As DateTime = DateTime.Parse(cmbDate.Value & " 07:00")
            Dim dtTo As DateTime = dtFrom.AddHours(1)

            If (dtTmp.Rows.Count > 0) Then

                ' Only the short-time text is compared, so seconds are ignored. If the day's first
                ' appointment starts after 07.00, the proposal runs from 07.00 to that start.
                If (FormatDateTime(dtTmp.Rows(0)(dtTmp.HourFromColumn), DateFormat.ShortTime) > FormatDateTime(dtFrom, DateFormat.ShortTime)) Then
                    dtTo = dtTmp.Rows(0)(dtTmp.HourFromColumn)
                Else
                    ' The first appointment starts at or before 07:00. The loop then moves dtFrom
                    ' to each row's end until a row starts later, and that start becomes dtTo. For
                    ' example, with 07:00–08:00 and 09:00–10:00 the proposal is 08:00–09:00. With
                    ' 07:00–08:00 and 08:00–09:30 no gap is found, so it becomes 09:30–10:30.
                    dtFrom = dtTmp.Rows(0)(dtTmp.HourToColumn)
                    dtTo = dtFrom

                    For Each row As Data.Common.ScheduleRow In dtTmp.Rows
                        If (dtFrom < row(dtTmp.HourFromColumn)) Then
                            dtTo = row(dtTmp.HourFromColumn)
                            Exit For
                        Else : dtFrom = row(dtTmp.HourToColumn)
                            dtTo = dtFrom.AddHours(1)
                        End If
                    Next
                End If

            End If

            ' Both boxes receive short-time text, which Save and the Validated handler parse again
            ' together with cmbDate.
            txtHourFrom.Text = FormatDateTime(dtFrom, DateFormat.ShortTime)
            txtHourTo.Text = FormatDateTime(dtTo, DateFormat.ShortTime)

        Catch ex As Exception
            Call Dialog.Show(ex)
        End Try

    End Sub

#End Region

#Region " Chk reminders changes "

    Private Sub chkReminders_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReminders.CheckedChanged
        ' The reminder combo can be used only while reminders are checked.
        cmbRemindersDay.Enabled = chkReminders.Checked
    End Sub

#End Region

#Region " CmbName selected changes "

    Private Sub cmbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbName.SelectedIndexChanged

        ' Choosing a contact other than -1 copies its full name into txtName. Only that text is
        ' saved, not the contact's Id, and the user can still edit it.
        If (cmbName.SelectedValue <> -1) Then
            Dim drvTmp As DataRowView = CType(cmbName.SelectedItem, System.Data.DataRowView)
            Dim drTmp As Data.Common.AddressBook_CompleteRow = drvTmp.Row

            txtName.Text = drTmp.NameComplete
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Runs for either hour box. If the start text cannot be parsed, both boxes are replaced by a
    ''' proposed slot.
    ''' </summary>
    Private Sub txtHour_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHourFrom.Validated, txtHourTo.Validated

        Dim dtFrom As DateTime
        Dim dtTo As DateTime

        Try : dtFrom = DateTime.Parse(cmbDate.Value & " " & txtHourFrom.Text)
        Catch ex As Exception : Call GetFreeHour() : dtFrom = DateTime.Parse(cmbDate.Value & " " & txtHourFrom.Text) : End Try

        ' If the end text cannot be parsed, both boxes are refilled, then the start already parsed
        ' is put back, so only the end changes.
        Try : dtTo = DateTime.Parse(cmbDate.Value & " " & txtHourTo.Text)
        Catch ex As Exception : Call GetFreeHour() : txtHourFrom.Text = FormatDateTime(dtFrom, DateFormat.ShortTime) : dtTo = DateTime.Parse(cmbDate.Value & " " & txtHourTo.Text) : End Try

        ' An end earlier than the start is raised to the start, leaving a zero-length slot. For
        ' example, 10:00–09:00 becomes 10:00–10:00.
        If (dtFrom > dtTo) Then txtHourTo.Text = FormatDateTime(dtFrom, DateFormat.ShortTime)

    End Sub

End Class
End Namespace
