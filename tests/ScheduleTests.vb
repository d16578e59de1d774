Imports DataPLAN_SDK.Rules.Security.Common
Imports PeopleLibrary.Data
Imports PeopleLibrary.Forms.Schedule
Imports PeopleLibrary.Rules.Common

''' <summary>
''' The appointment book: frmSchedule and frmSchedule_Single as the user drives them, and the rules
''' they call.
''' </summary>
Public Class ScheduleTests
    Inherits HostTest

    ''' <summary>
    ''' Builds a one-row table for Schedule.AddNew or Schedule.Modify, with the end worked out from
    ''' the length: from 09:00 and hours 3 give HourTo 12:00. The reminder flag is on only when
    ''' remindersDay is above zero. The default id 0 serves new rows, and Modify needs the id of the
    ''' row being changed.
    ''' </summary>
    Private Shared Function Slot(ByVal from As Date, ByVal hours As Double, Optional ByVal remindersDay As Short = 0, Optional ByVal id As Integer = 0) As Common.ScheduleDataTable
        Dim table As New Common.ScheduleDataTable
        Dim row As Common.ScheduleRow = table.NewRow
        row.Id = id
        row.HourFrom = from
        row.HourTo = from.AddHours(hours)
        row.Name = "Rossi Mario"
        row.Reason = "Riunione"
        row.Site = "Ufficio"
        row.Period = "Occupato"
        row.Reminders = remindersDay > 0
        row.RemindersDay = remindersDay
        table.Rows.Add(row)
        Return table
    End Function

    Private Shared Function AddSlot(ByVal from As Date, ByVal hours As Double, Optional ByVal remindersDay As Short = 0) As Long
        Return Schedule.AddNew(Slot(from, hours, remindersDay))
    End Function

    ''' <summary>
    ''' Renders each row as "dd HH:mm-HH:mm", joined by "|". Callers strip today's "dd " prefix, so
    ''' 9:00–12:00 and 12:00–13:00 today read "09:00-12:00|12:00-13:00".
    ''' </summary>
    Private Shared Function Hours(ByVal table As Common.ScheduleDataTable) As String
        Return String.Join("|", table.Rows.Cast(Of Common.ScheduleRow).Select(Function(r) r.HourFrom.ToString("dd HH:mm") & "-" & r.HourTo.ToString("HH:mm")))
    End Function

    ''' <summary>
    ''' Takes the part after the colon, so "Appuntamenti: 3" gives 3; CInt accepts the leading
    ''' space. A label without a colon would fail on the index.
    ''' </summary>
    Private Shared Function Count(ByVal label As ToolStripStatusLabel) As Integer
        Return CInt(label.Text.Split(":"c)(1))
    End Function

    <Fact>
    Public Sub ViewStepsByDayWeekMonthAndYear()
        ' Today at 9, tomorrow at 9, a week on at 10, a month on at 11, a year on at 12 and a year
        ' back at 13. Each later step of the test has at least one of them in its range.
        Dim slots As Date() = {Today.AddHours(9), Today.AddDays(1).AddHours(9), Today.AddDays(7).AddHours(10), Today.AddMonths(1).AddHours(11), Today.AddYears(1).AddHours(12), Today.AddYears(-1).AddHours(13)}
        AddSlot(slots(0), 1, 2)
        For Each start As Date In slots.Skip(1)
            AddSlot(start, 1)
        Next
        Dim frm = Shown(New frmSchedule)
        ' Each view shows the appointments between its two dates.
        Dim check = Sub()
                        ' In the day step (index 0) the view covers only cmbDateFrom's day, so
                        ' that date is also the end; the other steps use cmbDateTo.
                        Dim shownTo As Date = If(frm.cmbStep.SelectedIndex = 0, frm.cmbDateFrom.Value, frm.cmbDateTo.Value)
                        ' Counts the slots from the start date up to the midnight after the end
                        ' date, so a slot late on the last day still counts, and compares this
                        ' with the label.
                        Assert.Equal(slots.Count(Function(d) d >= frm.cmbDateFrom.Value.Date AndAlso d < shownTo.Date.AddDays(1)), Count(frm.lblScheduleCount))
                    End Sub
        Assert.Equal(Today, frm.cmbDateFrom.Value)
        Assert.Equal("Appuntamenti: 1", frm.lblScheduleCount.Text)
        ' Column 5 holds the name and column 8 the reminder description.
        Assert.Equal({"Rossi Mario", "2 giorni"}, {frm.DGW_Schedule.Rows(0).Cells(5).Value, frm.DGW_Schedule.Rows(0).Cells(8).Value})
        frm.btnDayNext.PerformClick()
        Assert.Equal(Today.AddDays(1), frm.cmbDateFrom.Value)
        check()
        frm.btnDayPrevious.PerformClick()
        Assert.Equal(Today, frm.cmbDateFrom.Value)
        frm.cmbStep.SelectedIndex = 1
        ' The week step moves the start back to Monday and the end to the Sunday six days later.
        Assert.Equal(DayOfWeek.Monday, frm.cmbDateFrom.Value.DayOfWeek)
        Assert.Equal(frm.cmbDateFrom.Value.AddDays(6), frm.cmbDateTo.Value)
        check()
        Dim monday As Date = frm.cmbDateFrom.Value
        frm.btnDayNext.PerformClick()
        ' In the week step, next moves both dates on by seven days.
        Assert.Equal({monday.AddDays(7), monday.AddDays(13)}, {frm.cmbDateFrom.Value, frm.cmbDateTo.Value})
        check()
        frm.cmbStep.SelectedIndex = 2
        Assert.Equal(New Date(Today.Year, Today.Month, 1), frm.cmbDateFrom.Value)
        Assert.Equal(Today.Month, frm.cmbDateTo.Value.Month)
        ' The end is the last day of the month because the following day is the 1st.
        Assert.Equal(1, frm.cmbDateTo.Value.AddDays(1).Day)
        check()
        frm.btnDayNext.PerformClick()
        Assert.Equal(New Date(Today.Year, Today.Month, 1).AddMonths(1), frm.cmbDateFrom.Value)
        check()
        frm.cmbStep.SelectedIndex = 3
        ' The year step spans 1 January to 31 December of the current year.
        Assert.Equal({New Date(Today.Year, 1, 1), New Date(Today.Year, 12, 31)}, {frm.cmbDateFrom.Value, frm.cmbDateTo.Value})
        check()
        frm.btnDayPrevious.PerformClick()
        ' Previous in the year step goes back a year, into the range that holds the slot dated one
        ' year ago.
        Assert.Equal(Today.Year - 1, frm.cmbDateFrom.Value.Year)
        check()
    End Sub

    <Fact>
    Public Sub UpcomingListsDueRemindersAndDoubleClickJumpsToThem()
        ' Tomorrow with a 2-day reminder falls inside its reminder window. The slot ten days away
        ' with the same reminder does not, so the upcoming label shows 1.
        Dim due = AddSlot(Today.AddDays(1).AddHours(10), 1, 2)
        AddSlot(Today.AddDays(10).AddHours(10), 1, 2)
        Dim frm = Shown(New frmSchedule)
        Assert.Equal("Imminenti: 1", frm.lblScheduleExpiredCount.Text)
        Assert.Equal("2 giorni", frm.DGW_Schedule_Expired.Rows(0).Cells(8).Value)
        SelectRow(frm.DGW_Schedule_Expired, 0)
        ' A double-click on an upcoming row moves the main view to that appointment's day and
        ' selects its row, found by the id in column 0.
        Raise(frm.DGW_Schedule_Expired, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
        Assert.Equal(Today.AddDays(1), frm.cmbDateFrom.Value.Date)
        Assert.Equal(CInt(due), frm.DGW_Schedule.SelectedRows(0).Cells(0).Value)
    End Sub

    <Fact>
    Public Sub NewAppointmentTakesAContactReminderAndTheProposedHour()
        ' The contact must exist before the card opens so that cmbName can list it.
        AddressBookTests.AddContact("Bianchi Anna")
        Dim frm = Shown(New frmSchedule)
        WithAnswers(Sub() Press(frm, Keys.F3),
                    Sub(f)
                        Dim card = CType(f, frmSchedule_Single)
                        ' On an empty day the card proposes 07:00–08:00, as in
                        ' FreeHourIsProposedAfterTheDaysAppointments.
                        Assert.Equal({"07:00", "08:00"}, {card.txtHourFrom.Text, card.txtHourTo.Text})
                        ' Ten choices, the same as the ten days that RemindersDay.GetList returns.
                        Assert.Equal(10, card.cmbRemindersDay.Items.Count)
                        card.cmbName.SelectedIndex = card.cmbName.FindStringExact("Bianchi Anna")
                        ' Choosing a contact copies its name into txtName.
                        Assert.Equal("Bianchi Anna", card.txtName.Text)
                        card.chkReminders.Checked = True
                        card.cmbRemindersDay.SelectedIndex = 1
                        card.cmbPeriod.SelectedIndex = 2
                        card.txtReason.Text = "Contratto"
                        card.btnSave.PerformClick()
                    End Sub,
                    Message("Sei sicuro?", DialogResult.Yes))
        Assert.Equal("Appuntamenti: 1", frm.lblScheduleCount.Text)
        Dim stored = Schedule.GetList(Today, Today)(0)
        Assert.Equal({"Bianchi Anna", "Contratto", "Occupato", "2 giorni"}, {stored.Name, stored.Reason, stored.Period, stored.RemindersDayDescription})
        Assert.Equal({Today.AddHours(7), Today.AddHours(8)}, {stored.HourFrom, stored.HourTo})
    End Sub

    <Fact>
    Public Sub NewAppointmentOnATakenHourIsRefused()
        ' 09:00–12:00 is taken for the rest of the test.
        AddSlot(Today.AddHours(9), 3)
        Dim frm = Shown(New frmSchedule)
        WithAnswers(Sub() Press(frm, Keys.F3),
                    Sub(f)
                        Dim card = CType(f, frmSchedule_Single)
                        card.txtHourFrom.Text = "11:00"
                        card.txtHourTo.Text = "13:00"
                        ' 11:00–13:00 overlaps 09:00–12:00, so the save is refused. After the
                        ' refusal, the boxes hold the free gap before 9:00 again.
                        card.btnSave.PerformClick()
                        Assert.Equal({"07:00", "09:00"}, {card.txtHourFrom.Text, card.txtHourTo.Text})
                        card.txtHourFrom.Text = "12:00"
                        card.txtHourTo.Text = "13:00"
                        ' A start equal to the end of the existing slot counts as free, so
                        ' 12:00–13:00 is saved.
                        card.btnSave.PerformClick()
                    End Sub,
                    Message("Sei sicuro?", DialogResult.Yes),
                    Message("Fascia oraria inserita non disponibile.", DialogResult.OK),
                    Message("Sei sicuro?", DialogResult.Yes))
        Assert.Equal("09:00-12:00|12:00-13:00", Hours(Schedule.GetList(Today, Today)).Replace(Today.ToString("dd "), ""))
    End Sub

    <Fact>
    Public Sub ModifyWithF2FromTheWeekViewLoadsTheAppointmentAndKeepsItsDayAndHour()
        ' The Tuesday of this week, not the first day that the week view shows.
        Dim tuesday As Date = Today.AddDays(1 - (Today.DayOfWeek + 6) Mod 7)
        ' The 7-day reminder is described as "1 settimana". On a Thursday, DayOfWeek 4 gives (4+6)
        ' Mod 7 = 3 and 1-3 = -2, which is two days back, a Tuesday.
        AddSlot(tuesday.AddHours(9), 3, 7)
        Dim frm = Shown(New frmSchedule)
        ' The week view starts on Monday, so the card must take its day from the appointment and
        ' not from cmbDateFrom.
        frm.cmbStep.SelectedIndex = 1
        WithAnswers(Sub() Press(frm, Keys.F2),
                    Sub(f)
                        Dim card = CType(f, frmSchedule_Single)
                        Assert.Equal({"09:00", "12:00", "Rossi Mario", "Ufficio", "1 settimana", "Occupato"}, {card.txtHourFrom.Text, card.txtHourTo.Text, card.txtName.Text, card.txtSite.Text, card.cmbRemindersDay.Text, card.cmbPeriod.Text})
                        card.txtSite.Text = "Sala riunioni"
                        card.btnSave.PerformClick()
                    End Sub,
                    Message("Sei sicuro?", DialogResult.Yes))
        ' Assert.Single shows the change was stored on Tuesday as one row, with no copy added.
        Dim stored = Assert.Single(Schedule.GetList(tuesday, tuesday).Rows.Cast(Of Common.ScheduleRow))
        Assert.Equal({"Sala riunioni", "1 settimana"}, {stored.Site, stored.RemindersDayDescription})
        Assert.Equal(tuesday.AddHours(9), stored.HourFrom)
        ' The grid is refreshed after saving; column 7 holds the site.
        Assert.Equal("Sala riunioni", frm.DGW_Schedule.Rows(0).Cells(7).Value)
    End Sub

    <Fact>
    Public Sub MonthStepShowsWholeMonthsAfterAThirtyDayOne()
        ' Both slots fall on the 31st, so they count only if each month view reaches its last day.
        AddSlot(New Date(2030, 10, 31, 9, 0, 0), 1)
        AddSlot(New Date(2030, 12, 31, 9, 0, 0), 1)
        Dim frm = Shown(New frmSchedule)
        frm.cmbStep.SelectedIndex = 2
        frm.cmbDateFrom.Value = New Date(2030, 11, 1)
        ' Sets a 30-day month by hand. Next must give December's full 31 days, not carry the
        ' 30-day length over.
        frm.cmbDateTo.Value = New Date(2030, 11, 30)
        frm.btnDayNext.PerformClick()
        Assert.Equal({New Date(2030, 12, 1), New Date(2030, 12, 31)}, {frm.cmbDateFrom.Value, frm.cmbDateTo.Value})
        Assert.Equal("Appuntamenti: 1", frm.lblScheduleCount.Text)
        frm.btnDayPrevious.PerformClick()
        frm.btnDayPrevious.PerformClick()
        ' Two steps back from December reach October with its 31st day included.
        Assert.Equal({New Date(2030, 10, 1), New Date(2030, 10, 31)}, {frm.cmbDateFrom.Value, frm.cmbDateTo.Value})
        Assert.Equal("Appuntamenti: 1", frm.lblScheduleCount.Text)
    End Sub

    <Fact>
    Public Sub EscapeThenNoLeavesTheAppointmentUnchanged()
        ' The card opens on an existing appointment, with the day it is shown for.
        Dim card As New frmSchedule_Single(AddSlot(Today.AddHours(9), 1), Today)
        Assert.Equal(DialogResult.Cancel, EscapedWithoutSaving(card, card.txtSite, "Sala riunioni"))
        Assert.Equal("Ufficio", Schedule.GetList(Today, Today)(0).Site)
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstThenDeletesTheSelectedAppointment()
        AddSlot(Today.AddHours(9), 1)
        AddSlot(Today.AddHours(11), 1)
        Dim frm = Shown(New frmSchedule)
        SelectRow(frm.DGW_Schedule, 0)
        ' Delete asks first; answering No keeps both rows.
        WithAnswers(Sub() Press(frm, Keys.Delete), Message("Sei sicuro?", DialogResult.No))
        Assert.Equal("Appuntamenti: 2", frm.lblScheduleCount.Text)
        SelectRow(frm.DGW_Schedule, 0)
        ' The button asks the same question. With Yes it deletes row 0, which is the 9:00 slot
        ' because the list is sorted by hour.
        WithAnswers(Sub() frm.btnDelete.PerformClick(), Message("Sei sicuro?", DialogResult.Yes))
        Assert.Equal("Appuntamenti: 1", frm.lblScheduleCount.Text)
        Assert.Equal(Today.AddHours(11), Schedule.GetList(Today, Today)(0).HourFrom)
    End Sub

    <Fact>
    Public Sub HourBoxesTakeTheProposalAndKeepTheEndAfterTheStart()
        ' With 07:00–08:00 taken, the proposal becomes 08:00–09:00.
        AddSlot(Today.AddHours(7), 1)
        ' Id 0 opens the card for a new appointment.
        Dim card = Shown(New frmSchedule_Single(0, Today))
        Dim validate = Function(hourFrom As String, hourTo As String) As String
                           card.txtHourFrom.Text = hourFrom
                           card.txtHourTo.Text = hourTo
                           WithAnswers(Sub() Raise(card.txtHourTo, "OnValidated", EventArgs.Empty))
                           Return card.txtHourFrom.Text & "-" & card.txtHourTo.Text
                       End Function
        ' An empty start is replaced by the proposal in both boxes, which overwrites the 10:00
        ' end.
        Assert.Equal("08:00-09:00", validate("", "10:00"))
        ' An empty end takes the start's value.
        Assert.Equal("10:30-10:30", validate("10:30", ""))
        ' An end before the start is moved up to the start.
        Assert.Equal("10:30-10:30", validate("10:30", "09:15"))
        Assert.Equal("10:30-11:15", validate("10:30", "11:15"))
    End Sub

    <Fact>
    Public Sub FreeHourIsProposedAfterTheDaysAppointments()
        Dim proposal = Function(day As Date) As String
                           Dim card As frmSchedule_Single = Nothing
                           ' Building the card for id 0 is enough to fill in the proposed hours.
                           WithAnswers(Sub() card = New frmSchedule_Single(0, day))
                           Return card.txtHourFrom.Text & "-" & card.txtHourTo.Text
                       End Function
        ' An empty day proposes 07:00–08:00.
        Assert.Equal("07:00-08:00", proposal(Today))
        AddSlot(Today.AddDays(1).AddHours(10), 1)
        ' With 10:00 taken, the whole gap from 07:00 up to that appointment is proposed.
        Assert.Equal("07:00-10:00", proposal(Today.AddDays(1)))
        AddSlot(Today.AddDays(2).AddHours(7), 1)
        AddSlot(Today.AddDays(2).AddHours(9), 1)
        ' Slots 7–8 and 9–10 leave the 08:00–09:00 gap.
        Assert.Equal("08:00-09:00", proposal(Today.AddDays(2)))
        AddSlot(Today.AddDays(3).AddHours(7), 1)
        AddSlot(Today.AddDays(3).AddHours(8), 2)
        ' Slots 7–8 and 8–10 touch, leaving no gap, so one hour after the last one is proposed.
        Assert.Equal("10:00-11:00", proposal(Today.AddDays(3)))
    End Sub

    <Fact>
    Public Sub OverlappingSlotsAreRefusedOnTheSameDayOnly()
        AddSlot(Today.AddHours(9), 3)
        ' 12:00–14:00 touches 09:00–12:00 and is accepted.
        Dim afternoon = AddSlot(Today.AddHours(12), 2)
        Assert.Equal("Fascia oraria inserita non disponibile.", Assert.Throws(Of Exception)(Sub() AddSlot(Today.AddHours(11), 2)).Message)
        ' 08:00–10:00 overlaps the start of 09:00–12:00.
        Assert.Throws(Of Exception)(Sub() AddSlot(Today.AddHours(8), 2))
        ' 08:00–15:00 encloses both slots.
        Assert.Throws(Of Exception)(Sub() AddSlot(Today.AddHours(8), 7))
        AddSlot(Today.AddHours(7), 2)
        ' The same hours on another day are accepted because only the same day is checked.
        AddSlot(Today.AddDays(1).AddHours(11), 2)
        ' Modifying with unchanged hours passes, so the row is not compared with itself.
        Schedule.Modify(Slot(Today.AddHours(12), 2, id:=afternoon))
        ' Moving the afternoon slot to 11:00–13:00 overlaps the morning one.
        Assert.Throws(Of Exception)(Sub() Schedule.Modify(Slot(Today.AddHours(11), 2, id:=afternoon)))
        ' The next day's 11:00 slot is outside the list, which is sorted by start.
        Assert.Equal("07:00-09:00|09:00-12:00|12:00-14:00", Hours(Schedule.GetList(Today, Today)).Replace(Today.ToString("dd "), ""))
        ' Under a day-first culture, on a day up to the 12th.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            AddSlot(New Date(2030, 3, 5, 9, 0, 0), 3)
            ' 10:00–11:00 lies inside 09:00–12:00 and must still be refused on 5 March.
            Assert.Throws(Of Exception)(Sub() AddSlot(New Date(2030, 3, 5, 10, 0, 0), 1))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub DayListIsBoundedSortedAndDescribesReminders()
        AddSlot(Today.AddHours(15), 1, 8)
        AddSlot(Today.AddHours(8), 1, 2)
        AddSlot(Today.AddHours(10), 1)
        AddSlot(Today.AddHours(23), 2)
        AddSlot(Today.AddDays(-1).AddHours(22), 1)
        AddSlot(Today.AddDays(1).AddHours(0), 1)
        ' Noon times still select the whole day: the previous day's 22:00 slot and the next day's
        ' midnight slot are left out.
        Dim list = Schedule.GetList(Today.AddHours(12), Today.AddHours(12))
        Assert.Equal({Today.AddHours(8), Today.AddHours(10), Today.AddHours(15)}, list.Rows.Cast(Of Common.ScheduleRow).Select(Function(r) r.HourFrom))
        ' Rows without a reminder show "-". The 8-day reminder is not among the listed days and
        ' also shows "-".
        Assert.Equal({"2 giorni", "-", "-"}, list.Rows.Cast(Of Common.ScheduleRow).Select(Function(r) r.RemindersDayDescription))
    End Sub

    <Fact>
    Public Sub UpcomingWindowRunsFromTheReminderDaysToTheAppointment()
        ' Today with a 1-day reminder and day 2 with a 2-day reminder are in their windows. Day 3
        ' with 2 days is not yet, yesterday's slot is past, and tomorrow's has no reminder.
        AddSlot(Today.AddHours(9), 1, 1)
        AddSlot(Today.AddDays(2).AddHours(9), 1, 2)
        AddSlot(Today.AddDays(3).AddHours(9), 1, 2)
        AddSlot(Today.AddDays(-1).AddHours(9), 1, 5)
        AddSlot(Today.AddDays(1).AddHours(9), 1)
        Assert.Equal({Today.AddHours(9), Today.AddDays(2).AddHours(9)}, Schedule.GetListExpired.Rows.Cast(Of Common.ScheduleRow).Select(Function(r) r.HourFrom))
    End Sub

    <Fact>
    Public Sub RemindersDaysAreListedInOrder()
        Dim days = RemindersDay.GetList.Rows.Cast(Of Common.RemindersDayRow)
        ' Days come back ordered.
        Assert.Equal(New Short() {1, 2, 3, 4, 5, 6, 7, 14, 21, 30}, days.Select(Function(r) r.Day))
        Assert.Equal({"1 giorno", "2 giorni", "6 giorni", "1 settimana", "3 settimane", "1 mese"}, days.Where(Function(r) {1, 2, 6, 7, 21, 30}.Contains(r.Day)).Select(Function(r) r.Description))
    End Sub

    <Fact>
    Public Sub WithoutWritePermissionNewModifyAndDeleteAreOffAndRulesRefuse()
        AddSlot(Today.AddHours(9), 1)
        Deny(PermitionType.Write)
        Dim frm = Shown(New frmSchedule)
        ' The context-menu entries are turned off as well as the buttons.
        AssertEditingOff(frm, frm.btnNew, frm.btnModify, frm.btnDelete, frm.btnNewContext, frm.btnModifyContext, frm.btnDeleteContext)
        ' The rules refuse on their own, apart from the form.
        Assert.Throws(Of Security.SecurityException)(Sub() AddSlot(Today.AddHours(12), 1))
        Assert.Throws(Of Security.SecurityException)(Sub() Schedule.Delete(1))
        ' Without read permission, listing is refused too.
        Deny(PermitionType.Read)
        Assert.Throws(Of Security.SecurityException)(Sub() Schedule.GetList(Today, Today))
    End Sub

End Class
