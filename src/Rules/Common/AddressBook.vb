Namespace Rules.Common

    ''' <summary>
    ''' Each database method here first checks a permission for the entity, then either uses the
    ''' CommandConnection the caller passes or opens its own. Only a method that opened its own
    ''' connection commits, rolls back or closes it, so a caller can run several of these methods
    ''' inside one transaction by passing the same connection.
    ''' </summary>
    Public Module AddressBook

#Region "Database Operations"

        ''' <summary>
        ''' Each non-empty field adds one AND clause in the public GetList, and an empty field adds
        ''' none. In Visual Basic, Nothing compares equal to "", so an unset field is skipped too.
        ''' </summary>
        Public Structure SearchFilter
            Public Name, Address, Email, Web, Phone, Letter As String
        End Structure

        ''' <summary>
        ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example,
        ''' O'Brien becomes O''Brien.
        ''' </summary>
        Private Function EscapeSql(ByVal value As String) As String
            Return Replace(value, "'", "''")
        End Function

        ''' <summary>
        ''' Reads the local address rows that match the filter and tags each with the entity name,
        ''' entity description and an icon. It then merges in the rows that each loaded sub-library
        ''' returns for the same filter, so the result holds all sources in one table.
        ''' </summary>
        Public Function GetList(ByVal filter As SearchFilter) As Data.Common.AddressBook_CompleteDataTable
            DataPLAN_SDK.Rules.Security.HavePermission(Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.PermitionType.ACCESS)

            ' This overload always opens its own connection, while the Friend methods below can
            ' take one from the caller.
            Dim CommandConnection As DataPLAN_SDK.Rules.DataAccess.CommandConnection = New DataPLAN_SDK.Rules.DataAccess.CommandConnection(Setting.Archive.StringConnection)

            Try
                Dim cmdSQL As String
                Dim dt_T As New Data.Common.AddressBook_CompleteDataTable
                Dim dt As New Data.Common.AddressBookDataTable
                Dim Condition As String = String.Empty

                ' Builds a contains match by joining '%', the escaped value and '%' with & inside
                ' the SQL; for example, Name "an" gives <NameComplete caption> Like '%' & 'an' &
                ' '%'. Column names come from each column's Caption, so those captions must match
                ' the database column names.
                If filter.Name <> "" Then Condition &= " AND " & dt_T.NameCompleteColumn.Caption & " Like '%' & '" & EscapeSql(filter.Name) & "' & '%'"
                If filter.Address <> "" Then Condition &= " AND " & dt_T.AddressCompleteColumn.Caption & " Like '%' & '" & EscapeSql(filter.Address) & "' & '%'"
                ' Compares the upper-cased first character of the full name for equality, so only
                ' an uppercase single letter can match; "a" never equals UCASE output.
                If filter.Letter <> "" Then Condition &= " AND UCASE(LEFT(" & dt_T.NameCompleteColumn.Caption & ",1)) = '" & EscapeSql(filter.Letter) & "'"
                If filter.Email <> "" Then Condition &= " AND " & dt_T.EmailColumn.Caption & " Like '%' & '" & EscapeSql(filter.Email) & "' & '%'"
                If filter.Web <> "" Then Condition &= " AND " & dt_T.WebColumn.Caption & " Like '%' & '" & EscapeSql(filter.Web) & "' & '%'"

                ' Searches one phone value in all four phone columns. The parentheses keep the ORs
                ' from mixing with the surrounding AND clauses.
                If filter.Phone <> "" Then Condition &= " AND (" & _
                                                                        dt_T.PhoneHomeColumn.Caption & " Like '%' & '" & EscapeSql(filter.Phone) & "' & '%' OR " & _
                                                                        dt_T.PhoneOfficeColumn.Caption & " Like '%' & '" & EscapeSql(filter.Phone) & "' & '%' OR " & _
                                                                        dt_T.PhoneMobileColumn.Caption & " Like '%' & '" & EscapeSql(filter.Phone) & "' & '%' OR " & _
                                                                        dt_T.PhoneFaxColumn.Caption & " Like '%' & '" & EscapeSql(filter.Phone) & "' & '%')"

                ' Every clause begins with " AND " (five characters), so Mid from position 6
                ' removes the first one; " AND X AND Y" becomes " WHERE X AND Y". With no filter
                ' fields set, there is no WHERE and all rows are read.
                If Condition.Length > 0 Then Condition = " WHERE " & Mid(Condition, 6, Condition.Length)
                ' Selects the entity name and description as constant string columns, so every
                ' local row carries them.
                cmdSQL = "Select *, '" & Setting.Common.EntityName & "' AS " & dt_T.EntityNameColumn.Caption & ", '" & Setting.Common.EntityDescription & "' AS " & dt_T.EntityDescriptionColumn.Caption & " FROM " & dt.TableName & Condition
                ' cmdSelect uses dt_T as the target schema, and its result is merged into that
                ' same table.
                dt_T.Merge(DataPLAN_SDK.Rules.DataAccess.cmdSelect(dt_T, cmdSQL, CommandConnection))

                ' Only the local rows are in the table at this point, so the sub-library rows
                ' merged below keep whatever Image they bring. The resource is converted to PNG
                ' bytes once per row.
                For Each R As Data.Common.AddressBook_CompleteRow In dt_T
                    R.Image = xPlanToolkit.Drawing.Image.Dialog.BitmapToBytes(My.Resources.Addressbook, System.Drawing.Imaging.ImageFormat.Png)
                Next

                ' Every loaded library instance gets the same filter, and its rows go into the one
                ' combined table.
                For Each LI As DataPLAN_SDK.Common.LibraryInfo In Setup.Common.SubLibrary.LoadedLibrarys
                    Dim loaded_rule_interface As PeopleLibrary.Common.IPeople = LI.CreateInstance
                    dt_T.Merge(loaded_rule_interface.AddressBookGetList(filter))
                Next

                GetList = dt_T
                ' The function result is already set, so this commit only ends the read. An
                ' exception here still reaches the caller, and the Finally block closes the
                ' connection.
                CommandConnection.Transaction.Commit()
            Catch ex As Exception
                Throw ex
            Finally
                CommandConnection.Connection.Close()
            End Try
        End Function

        ''' <summary>
        ''' Returns the ID from cmdInsert. It commits only when the connection was opened here, and
        ''' otherwise leaves commit and rollback to the caller.
        ''' </summary>
        Friend Function AddNew(ByVal DT As Data.Common.AddressBookDataTable, Optional ByVal CommandConnection As DataPLAN_SDK.Rules.DataAccess.CommandConnection = Nothing) As Long
            DataPLAN_SDK.Rules.Security.HavePermission(Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.PermitionType.ADD)
            ' Records whether this method owns the connection; the Commit, Rollback and Close
            ' calls below all depend on this flag.
            Dim MyCommandConnection As Boolean = False
            Dim newID As Long

            Try
                If IsNothing(CommandConnection) Then
                    MyCommandConnection = True
                    CommandConnection = New DataPLAN_SDK.Rules.DataAccess.CommandConnection(Setting.Archive.StringConnection)
                End If

                newID = DataPLAN_SDK.Rules.DataAccess.cmdInsert(DT, CommandConnection, False)
                If MyCommandConnection Then CommandConnection.Transaction.Commit()

            Catch ex As Exception
                If MyCommandConnection Then CommandConnection.Transaction.Rollback()
                Throw ex
            Finally
                If MyCommandConnection Then CommandConnection.Connection.Close()
            End Try

            Return newID
        End Function

        Friend Sub Modify(ByVal DT_M As Data.Common.AddressBookDataTable, Optional ByVal CommandConnection As DataPLAN_SDK.Rules.DataAccess.CommandConnection = Nothing)
            DataPLAN_SDK.Rules.Security.HavePermission(Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.PermitionType.MODIFY)
            Dim MyCommandConnection As Boolean = False

            Try
                If IsNothing(CommandConnection) Then
                    MyCommandConnection = True
                    CommandConnection = New DataPLAN_SDK.Rules.DataAccess.CommandConnection(Setting.Archive.StringConnection)
                End If

                ' Uses only the first row of DT_M. An empty table throws here, and the work is
                ' rolled back if the connection is owned.
                Dim Id As Long = DT_M.Rows(0)(DT_M.IdColumn)
                ' Reloads the stored row through the same connection, copies the new values onto
                ' it, and then saves it with cmdModify. If the Id has no stored row, DT.Rows(0)
                ' throws on the next line.
                Dim DT As Data.Common.AddressBookDataTable = GetSingle(Id, CommandConnection)

                xPlanToolkit.Windows.ControlUtility.DataTable.CopyRow(DT_M.Rows(0), DT.Rows(0), DT)
                DataPLAN_SDK.Rules.DataAccess.cmdModify(DT, CommandConnection)
                If MyCommandConnection Then CommandConnection.Transaction.Commit()

            Catch ex As Exception
                If MyCommandConnection Then CommandConnection.Transaction.Rollback()
                Throw ex
            Finally
                If MyCommandConnection Then CommandConnection.Connection.Close()
            End Try

        End Sub

        ''' <summary>
        ''' Needs the MODIFY permission, the same one as Modify. The Id is an Integer here, while
        ''' AddNew returns a Long.
        ''' </summary>
        Friend Sub Delete(ByVal Id As Integer, Optional ByVal CommandConnection As DataPLAN_SDK.Rules.DataAccess.CommandConnection = Nothing)
            DataPLAN_SDK.Rules.Security.HavePermission(Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.PermitionType.MODIFY)
            Dim MyCommandConnection As Boolean = False

            Try
                If IsNothing(CommandConnection) Then
                    MyCommandConnection = True
                    CommandConnection = New DataPLAN_SDK.Rules.DataAccess.CommandConnection(Setting.Archive.StringConnection)
                End If

                Dim DT As New Data.Common.AddressBookDataTable
                ' The Id is concatenated as a numeric literal, for example " WHERE <Id caption> =
                ' 42". The delete runs against the table name of a new, empty typed table.
                DataPLAN_SDK.Rules.DataAccess.cmdDelete(DT.TableName, " WHERE " & DT.IdColumn.Caption & " = " & Id, CommandConnection)
                If MyCommandConnection Then CommandConnection.Transaction.Commit()

            Catch ex As Exception
                If MyCommandConnection Then CommandConnection.Transaction.Rollback()
                Throw ex
            Finally
                If MyCommandConnection Then CommandConnection.Connection.Close()
            End Try
        End Sub

#End Region

        ''' <summary>
        ''' Appends Condition as-is after one space, so the caller must supply the whole clause
        ''' including WHERE; an empty string returns every row. The parameter is not Optional, but
        ''' passing Nothing still makes the method open its own connection.
        ''' </summary>
        Friend Function GetList(ByVal Condition As String, ByVal CommandConnection As DataPLAN_SDK.Rules.DataAccess.CommandConnection) As Data.Common.AddressBookDataTable
            DataPLAN_SDK.Rules.Security.HavePermission(Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.PermitionType.ACCESS)
            Dim MyCommandConnection As Boolean = False

            Try
                If IsNothing(CommandConnection) Then
                    MyCommandConnection = True
                    CommandConnection = New DataPLAN_SDK.Rules.DataAccess.CommandConnection(Setting.Archive.StringConnection)
                End If

                Dim dt As New Data.Common.AddressBookDataTable
                Dim cmdSQL As String = "SELECT * FROM " & dt.TableName
                cmdSQL &= " " & Condition

                GetList = DataPLAN_SDK.Rules.DataAccess.cmdSelect(dt, cmdSQL, CommandConnection)

                If MyCommandConnection Then CommandConnection.Transaction.Commit()
            Catch ex As Exception
                If MyCommandConnection Then CommandConnection.Transaction.Rollback()
                Throw ex
            Finally
                If MyCommandConnection Then CommandConnection.Connection.Close()
            End Try
        End Function

        Friend Function GetSingle(ByVal Id As Long, Optional ByVal CommandConnection As DataPLAN_SDK.Rules.DataAccess.CommandConnection = Nothing) As Data.Common.AddressBookDataTable
            DataPLAN_SDK.Rules.Security.HavePermission(Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.PermitionType.ACCESS)
            Dim MyCommandConnection As Boolean = False

            Try
                If IsNothing(CommandConnection) Then
                    MyCommandConnection = True
                    CommandConnection = New DataPLAN_SDK.Rules.DataAccess.CommandConnection(Setting.Archive.StringConnection)
                End If

                Dim dt As New Data.Common.AddressBookDataTable
                ' Passes its own connection on, so GetList sees one that is not Nothing and leaves
                ' commit and close to this method. The result is an empty table when no row has
                ' this Id.
                GetSingle = GetList(" WHERE " & dt.IdColumn.Caption & " = " & Id, CommandConnection)

                If MyCommandConnection Then CommandConnection.Transaction.Commit()
            Catch ex As Exception
                If MyCommandConnection Then CommandConnection.Transaction.Rollback()
                Throw ex
            Finally
                If MyCommandConnection Then CommandConnection.Connection.Close()
            End Try
        End Function


    End Module

End Namespace
