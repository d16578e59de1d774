' Builds the fixed list of reminder lead times offered for selection, with each row pairing a
' number of days and an Italian label. GetList is the only member. It asks for read permission on
' the entity named in Setting.Common, then builds a new table on each call, so every caller gets
' its own copy to bind or change.
Imports DataPLAN_SDK.Rules.Security.Common

Namespace Rules.Common
    Public Module RemindersDay
#Region "Lista"
        ''' <summary>
        ''' The read permission check runs before any row is built. Rows come out in ascending Day
        ''' order (1 to 6, then 7, 14, 21, then 30), ten rows in all, with a month counted as 30
        ''' days.
        ''' </summary>
        Friend Function GetList() As PeopleLibrary.Data.Common.RemindersDayDataTable
            ' ''Richiesta Permesso lettura
            HavePermission(PeopleLibrary.Rules.Setting.Common.EntityName, PermitionType.Read)

            Dim tmpRow As PeopleLibrary.Data.Common.RemindersDayRow
            Dim tmpDataTable As PeopleLibrary.Data.Common.RemindersDayDataTable

            Try
                tmpDataTable = New PeopleLibrary.Data.Common.RemindersDayDataTable
                tmpRow = tmpDataTable.NewRow()
                tmpRow.Day = 1
                tmpRow.Description = "1 giorno"
                tmpDataTable.Rows.Add(tmpRow)
                ' Fills days 2 through 6. For example, Count 4 gives Day 4 and the label "4
                ' giorni".
                For Count As Integer = 2 To 6
                    tmpRow = tmpDataTable.NewRow()
                    tmpRow.Day = CShort(Count)
                    tmpRow.Description = Count & " giorni"
                    tmpDataTable.Rows.Add(tmpRow)
                Next
                tmpRow = tmpDataTable.NewRow()
                tmpRow.Day = 7
                tmpRow.Description = "1 settimana"
                tmpDataTable.Rows.Add(tmpRow)
                ' Adds multiples of a week. Count 2 gives Day 14 and Count 3 gives Day 21, each
                ' converted to Short for the Day column.
                For Count As Integer = 2 To 3
                    tmpRow = tmpDataTable.NewRow()
                    tmpRow.Day = CShort(Count * 7)
                    tmpRow.Description = Count & " settimane"
                    tmpDataTable.Rows.Add(tmpRow)
                Next
                tmpRow = tmpDataTable.NewRow()
                tmpRow.Day = 30
                tmpRow.Description = "1 mese"
                tmpDataTable.Rows.Add(tmpRow)

                Return tmpDataTable
            Catch ex As Exception
                Throw ex
            End Try
        End Function
#End Region


#Region "Update"
#End Region

    End Module
End Namespace
