' Reads and writes schedule time slots. The two public read methods build a WHERE clause from
' column captions and pass it to the Friend GetList, which adds the SELECT and orders the rows by
' HourFrom, then HourTo. The read methods then fill each row's RemindersDayDescription from the
' RemindersDay table. Apart from Validated, every method starts with a HavePermission check.
' AddNew and Modify run Validated before opening a transaction. The Friend methods take an
' optional CommandConnection: when none is given they create one and then commit or roll back and
' close it themselves, and otherwise they leave all of that to the caller.
Imports xPlanToolkit.Common
Imports PeopleLibrary.Data
Imports PeopleLibrary.Data.Common
Imports PeopleLibrary.Rules
Imports DataPLAN_SDK.Rules.DataAccess
Imports DataPLAN_SDK.Rules.Security.Common

#Region " Schedule - Pianificazione Orari ..... "

Namespace Rules.Common

Public Module Schedule

#Region " Get data ...... "

    '''-----------------------------------------------------------------------------------------------------------
    '''<summary>    
    '''    Pianificazioni Validi nell'intervallo
    '''    Si usa per visualizzare/inserire con il Rostering
    '''</summary>
    '''-----------------------------------------------------------------------------------------------------------
    Public Function GetList(ByVal DateFrom As Date, ByVal DateTo As Date) As ScheduleDataTable

        HavePermission(Setting.Common.EntityName, PermitionType.Read)

        ' This method owns the connection. Because it is passed on, GetList neither commits nor
        ' closes it, so the commit below and the close in Finally are this method's job.
        Dim oCommandConnection As New CommandConnection(Setting.Archive.StringConnection)
        Try
            Dim DT As New ScheduleDataTable

            ' The range is widened to whole days, so a DateFrom of 15:30 becomes 00:00:00 and a
            ' DateTo becomes 23:59:59 of its day. Only slots that lie wholly inside the range
            ' match, so a slot that ends after DateTo's day is left out.
            Dim Condition As String = _
                "WHERE " & DT.HourFromColumn.Caption & ">=" & QueryFormat(New Date(DateFrom.Year, DateFrom.Month, DateFrom.Day, 0, 0, 0)) & _
                " AND " & DT.HourToColumn.Caption & "<=" & QueryFormat(New Date(DateTo.Year, DateTo.Month, DateTo.Day, 23, 59, 59))

            Dim DT_Reply As ScheduleDataTable = GetList(Condition, oCommandConnection)

            '....RemindersDay
            Dim DT_RemindersDay As RemindersDayDataTable = Rules.Common.RemindersDay.GetList()
            Dim FindRemindersDay() As RemindersDayRow
            ' RemindersDayDescription is a display field. It comes from the first RemindersDay row
            ' whose Day equals the slot's RemindersDay, and is "-" when reminders are off or no
            ' row matches.
            For Each DR_Sch As ScheduleRow In DT_Reply.Rows
                If DR_Sch.Reminders Then
                    FindRemindersDay = DT_RemindersDay.Select(DT_RemindersDay.DayColumn.Caption & "=" & DR_Sch.RemindersDay)
                    If FindRemindersDay.Length = 0 Then
                        DR_Sch.RemindersDayDescription = "-"
                    Else
                        DR_Sch.RemindersDayDescription = FindRemindersDay(0)(DT_RemindersDay.DescriptionColumn)
                    End If
                Else
                    DR_Sch.RemindersDayDescription = "-"
                End If
            Next

            ' Nothing was written, so the commit only ends the transaction that the connection
            ' carries.
            oCommandConnection.Transaction.Commit()
            Return DT_Reply

        Catch ex As Exception
            Throw ex
        Finally
            oCommandConnection.Connection.Close()
        End Try

    End Function

    '''-----------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Pianificazioni Scadute
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------
    Public Function GetListExpired() As ScheduleDataTable

        HavePermission(Setting.Common.EntityName, PermitionType.Read)

        Dim oCommandConnection As New CommandConnection(Setting.Archive.StringConnection)
        Try
            Dim DT As New ScheduleDataTable

            ' If the database's Date() is today's date with no time part, then for RemindersDay =
            ' 3 and a slot starting at 09:00 on day D, the lower bound is D−4 at 09:00. That first
            ' holds on D−3, and the upper bound holds through D, so the slot is listed from three
            ' days before it starts until its start day. The extra −1 lets the first reminder day
            ' pass despite the time of day in HourFrom.
            Dim Condition As String = _
                "WHERE Date()>=" & DT.HourFromColumn.Caption & "-" & DT.RemindersDayColumn.Caption & "-1" & _
                " AND Date()<=" & DT.HourFromColumn.Caption & _
                " AND " & DT.RemindersColumn.Caption & "=TRUE "

            ' This uses the same owned connection as GetList above, so the commit and close at the
            ' end of this method cover it.
            Dim DT_Reply As ScheduleDataTable = GetList(Condition, oCommandConnection)

            '....RemindersDay
            Dim DT_RemindersDay As RemindersDayDataTable = Rules.Common.RemindersDay.GetList()
            Dim FindRemindersDay() As RemindersDayRow
            ' The query already requires Reminders to be true, so the description normally comes
            ' from the lookup, with "-" when no day matches.
            For Each DR_Sch As ScheduleRow In DT_Reply.Rows
                If DR_Sch.Reminders Then
                    FindRemindersDay = DT_RemindersDay.Select(DT_RemindersDay.DayColumn.Caption & "=" & DR_Sch.RemindersDay)
                    If FindRemindersDay.Length = 0 Then
                        DR_Sch.RemindersDayDescription = "-"
                    Else
                        DR_Sch.RemindersDayDescription = FindRemindersDay(0)(DT_RemindersDay.DescriptionColumn)
                    End If
                Else
                    DR_Sch.RemindersDayDescription = "-"
                End If
            Next

            oCommandConnection.Transaction.Commit()
            Return DT_Reply

        Catch ex As Exception
            Throw ex
        Finally
            oCommandConnection.Connection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Checks only the first row of DT. It refuses the slot if another slot on the same calendar
    ''' day as its HourFrom contains its start or starts within it. The row's own Id is excluded,
    ''' so a modified slot never clashes with its stored copy.
    ''' </summary>
    Friend Sub Validated(ByVal DT As ScheduleDataTable)
        
        ' This empty table only supplies column captions for the condition and is replaced by the
        ' query result.
        Dim DT2 As New ScheduleDataTable
        Dim Condition As String

        ' DT must have at least one row, or this line throws before any query runs.
        Dim DR As DataRow = DT.Rows(0)
        ' Bounds are half-open. Against an existing 09:00–12:00 slot, 12:00–14:00 and 07:00–09:00
        ' pass, but 11:00–13:00 fails because 09:00<=11:00 and 12:00>11:00, and 08:00–13:00
        ' fails because 09:00>=08:00 and 09:00<13:00.
        Condition = _
            "WHERE  Day(" & DT2.HourFromColumn.Caption & ")=" & Date.Parse(DR(DT.HourFromColumn)).Day & _
            " AND " & " Month(" & DT2.HourFromColumn.Caption & ")=" & Date.Parse(DR(DT.HourFromColumn)).Month & _
            " AND " & " Year(" & DT2.HourFromColumn.Caption & ")=" & Date.Parse(DR(DT.HourFromColumn)).Year & _
            " AND " & DT2.IdColumn.Caption & "<>" & DR(DT.IdColumn) & _
            " AND " & "(" & "(" & DT2.HourFromColumn.Caption & "<=" & QueryFormat(DR(DT.HourFromColumn)) & " AND " & DT2.HourToColumn.Caption & ">" & QueryFormat(DR(DT.HourFromColumn)) & ") " & _
            "OR" & " (" & DT2.HourFromColumn.Caption & ">=" & QueryFormat(DR(DT.HourFromColumn)) & " AND " & DT2.HourFromColumn.Caption & "<" & QueryFormat(DR(DT.HourToColumn)) & ") " & _
            ")"

        ' Passing Nothing makes GetList open, commit and close its own connection, apart from any
        ' CommandConnection that the caller of AddNew or Modify holds.
        DT2 = GetList(Condition, Nothing)
        ' A single clashing slot is enough to reject the row. The exception reaches the caller
        ' before any write is attempted.
        If DT2.Rows.Count > 0 Then
            Throw New Exception("Fascia oraria inserita non disponibile.")
        End If

    End Sub

#End Region

#Region " Ins\Mod\Del "

    ''' <summary>
    ''' Returns whatever cmdInsert returns for the first row of DT. Both the permission check and
    ''' the overlap check come before any connection is created here.
    ''' </summary>
    Friend Function AddNew(ByVal DT As ScheduleDataTable, _
                           Optional ByVal CommandConnection As CommandConnection = Nothing) As Long

        HavePermission(Setting.Common.EntityName, PermitionType.Write)

        Validated(DT)

        Dim bAutoTransaction As Boolean = False
        Try
            ' A caller-supplied connection means the caller's transaction; only a connection
            ' created here is committed, rolled back and closed by this method.
            If IsNothing(CommandConnection) Then
                bAutoTransaction = True
                CommandConnection = New CommandConnection(Setting.Archive.StringConnection)
            End If
            AddNew = cmdInsert(DT, CommandConnection, False)
            If bAutoTransaction Then CommandConnection.Transaction.Commit()
        Catch ex As Exception
            ' With a caller's connection, nothing is rolled back here; the exception is rethrown
            ' and the caller decides.
            If bAutoTransaction Then CommandConnection.Transaction.Rollback()
            Throw ex
        Finally
            If bAutoTransaction Then CommandConnection.Connection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Row 0 of DT_M must carry the Id of an existing slot. Its values are copied onto the stored
    ''' row, which is then written back.
    ''' </summary>
    Friend Sub Modify(ByVal DT_M As ScheduleDataTable, _
                      Optional ByVal CommandConnection As CommandConnection = Nothing)

        HavePermission(Setting.Common.EntityName, PermitionType.Write)

        Validated(DT_M)

        Dim bAutoTransaction As Boolean = False
        Try
            If IsNothing(CommandConnection) Then
                bAutoTransaction = True
                CommandConnection = New CommandConnection(Setting.Archive.StringConnection)
            End If

            Dim Id As Long = DT_M.Rows(0).Item(DT_M.IdColumn)
            ' The stored row is read through the same connection. If no row has this Id,
            ' DT.Rows(0) on the next line throws and an owned transaction is rolled back.
            Dim DT As ScheduleDataTable = GetSingle(Id, CommandConnection)
            ' DT_M's values overwrite the freshly loaded row, so cmdModify receives a table whose
            ' row came from the database.
            xPlanToolkit.Windows.ControlUtility.DataTable.CopyRow(DT_M.Rows(0), DT.Rows(0), DT)
            cmdModify(DT, CommandConnection)

            If bAutoTransaction Then CommandConnection.Transaction.Commit()
        Catch ex As Exception
            If bAutoTransaction Then CommandConnection.Transaction.Rollback()
            Throw ex
        Finally
            If bAutoTransaction Then CommandConnection.Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes by Id alone, with no validation. The Id is concatenated into the WHERE clause.
    ''' </summary>
    Friend Sub Delete(ByVal Id As Integer, _
                      Optional ByVal CommandConnection As CommandConnection = Nothing)

        HavePermission(Setting.Common.EntityName, PermitionType.Write)

        Dim bAutoTransaction As Boolean = False
        Try
            If IsNothing(CommandConnection) Then
                bAutoTransaction = True
                CommandConnection = New CommandConnection(Setting.Archive.StringConnection)
            End If

            Dim DT_D As New ScheduleDataTable
            cmdDelete(DT_D.TableName, " WHERE " & DT_D.IdColumn.Caption & " = " & Id, CommandConnection)

            If bAutoTransaction Then CommandConnection.Transaction.Commit()
        Catch ex As Exception
            If bAutoTransaction Then CommandConnection.Transaction.Rollback()
            Throw ex
        Finally
            If bAutoTransaction Then CommandConnection.Connection.Close()
        End Try

    End Sub

#End Region

#Region " Rules generic functions ... "

    ''' <summary>
    ''' Condition is appended raw after the table name. It must be empty or start with WHERE,
    ''' because ORDER BY is added after it. An empty Condition returns every slot.
    ''' </summary>
    Friend Function GetList(ByVal Condition As String, _
            ByVal CommandConnection As CommandConnection) As ScheduleDataTable

        HavePermission(Setting.Common.EntityName, PermitionType.Read)

        Dim bAutoTransaction As Boolean = False
        Try
            If IsNothing(CommandConnection) Then
                bAutoTransaction = True
                CommandConnection = New CommandConnection(Setting.Archive.StringConnection)
            End If

            Dim DT_Reply As New ScheduleDataTable

            Dim SQL As String = "SELECT * FROM " & DT_Reply.TableName
            SQL &= " " & Condition
            SQL &= " ORDER BY " & DT_Reply.HourFromColumn.Caption & "," & DT_Reply.HourToColumn.Caption

            ' The table returned by cmdSelect replaces the empty one, which until now only
            ' supplied the table and column names.
            DT_Reply = cmdSelect(DT_Reply, SQL, CommandConnection)
            If bAutoTransaction Then CommandConnection.Transaction.Commit()

            Return DT_Reply

        Catch ex As Exception
            If bAutoTransaction Then CommandConnection.Transaction.Rollback()
            Throw ex
        Finally
            If bAutoTransaction Then CommandConnection.Connection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose Id equals the given value, possibly none. Callers such as Modify read
    ''' Rows(0) directly.
    ''' </summary>
    Friend Function GetSingle(ByVal Id As Long, _
            Optional ByVal CommandConnection As CommandConnection = Nothing) As ScheduleDataTable

        HavePermission(Setting.Common.EntityName, PermitionType.Read)

        Dim bAutoTransaction As Boolean = False
        Try
            If IsNothing(CommandConnection) Then
                bAutoTransaction = True
                CommandConnection = New CommandConnection(Setting.Archive.StringConnection)
            End If

            Dim DT As New ScheduleDataTable

            Dim Condition As String = " WHERE " & DT.IdColumn.Caption & " = " & Id
            ' Passing the connection on keeps GetList from committing or closing it; only this
            ' method's own connection is finished below.
            GetSingle = GetList(Condition, CommandConnection)

            If bAutoTransaction Then CommandConnection.Transaction.Commit()
        Catch ex As Exception
            If bAutoTransaction Then CommandConnection.Transaction.Rollback()
            Throw ex
        Finally
            If bAutoTransaction Then CommandConnection.Connection.Close()
        End Try

    End Function

#End Region

End Module

End Namespace

#End Region
