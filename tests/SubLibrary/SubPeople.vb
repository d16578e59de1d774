' A sub-library for the tests, as a user would drop one in Library\PeopleLibrary: entity SubPeople
' with one menu node, one contact (listed when no filter is set), one trash, relationship and history
' row. Each call it takes is logged in the AppDomain's data "SubLibraryCalls", where the tests read it.
Imports PeopleLibrary.Common

Public Class SubPeople
    Implements IPeople

    ''' <summary>
    ''' Reads the list a test stored under "SubLibraryCalls"; when none is stored, nothing is
    ''' recorded. It always returns False, and the license methods pass that on as their result.
    ''' </summary>
    Private Shared Function Log(ByVal text As String) As Boolean
        Dim calls As List(Of String) = AppDomain.CurrentDomain.GetData("SubLibraryCalls")
        If calls IsNot Nothing Then calls.Add(text)
        Return False
    End Function

    ''' <summary>
    ''' Adds EntityName and Description columns and one row to the given table, keeping its type so
    ''' callers get the typed table back.
    ''' </summary>
    Private Shared Function OneRow(Of T As DataTable)(ByVal table As T, ByVal description As String) As T
        table.Columns.Add("EntityName")
        table.Columns.Add("Description")
        table.Rows.Add("SubPeople", description)
        Return table
    End Function

    Public Function GetEntityName() As String Implements IPeople.GetEntityName
        Return "SubPeople"
    End Function

    Public Function GetEntityDescription() As String Implements IPeople.GetEntityDescription
        Return "Fornitori"
    End Function

    Public Function GetMenuItemList() As List(Of TreeNode) Implements IPeople.GetMenuItemList
        Dim node As New TreeNode
        node.Text = "Fornitori"
        node.Value = "SubPeople\Suppliers"
        ' LibraryMng points the node back to this instance.
        node.LibraryMng = Me
        Return New List(Of TreeNode) From {node}
    End Function

    Public Function MenuItemClick(ByVal value As String) As Form Implements IPeople.MenuItemClick
        Log("MenuItemClick " & value)
        ' No form is opened; only the call is recorded.
        Return Nothing
    End Function

    Public Sub UpDateFeature() Implements IPeople.UpDateFeature
        Log("UpDateFeature")
    End Sub

    Public Function EntityModify(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) As DialogResult Implements IPeople.EntityModify
        Log("EntityModify " & EntityName & " " & id)
        ' Always reports OK.
        Return DialogResult.OK
    End Function

    Public Sub EntityTrash(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) Implements IPeople.EntityTrash
        Log("EntityTrash " & EntityName & " " & id)
    End Sub

    Public Sub EntityDelete(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) Implements IPeople.EntityDelete
        Log("EntityDelete " & EntityName & " " & id)
    End Sub

    Public Function TrashGetList() As DataPLAN_SDK.Data.Common.TrashDataTable Implements IPeople.TrashGetList
        Return OneRow(New DataPLAN_SDK.Data.Common.TrashDataTable, "Fornitore cestinato")
    End Function

    Public Sub TrashUndo(ByVal id As Long) Implements IPeople.TrashUndo
        Log("TrashUndo " & id)
    End Sub

    Public Function RelationShipCheck(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) As DataPLAN_SDK.Data.Common.RelationShipDataTable Implements IPeople.RelationShipCheck
        ' The description echoes the entity and id asked about, e.g. "Legato a X 5".
        Return OneRow(New DataPLAN_SDK.Data.Common.RelationShipDataTable, "Legato a " & EntityName & " " & id)
    End Function

    Public Function LicenseGetNumber() As String Implements IPeople.LicenseGetNumber
        Return String.Empty
    End Function

    Public Function LicenseCheck(ByVal ShowForm As Boolean) As Boolean Implements IPeople.LicenseCheck
        ' Returns False through Log.
        Return Log("LicenseCheck")
    End Function

    Public Function LicenseSetValue(ByVal license As String) As Boolean Implements IPeople.LicenseSetValue
        Return Log("LicenseSetValue")
    End Function

    Public Function AddressBookGetList(ByVal filter As PeopleLibrary.Rules.Common.AddressBook.SearchFilter) As PeopleLibrary.Data.Common.AddressBook_CompleteDataTable Implements IPeople.AddressBookGetList
        Dim table As New PeopleLibrary.Data.Common.AddressBook_CompleteDataTable
        ' Concatenating the filter fields gives "" only when all of them are empty. A search on
        ' any field, such as a name, gets an empty table.
        If filter.Name & filter.Address & filter.Email & filter.Web & filter.Phone & filter.Letter = "" Then
            Dim row As PeopleLibrary.Data.Common.AddressBook_CompleteRow = table.NewRow()
            row.Id = 7
            row.NameComplete = "Verdi Giuseppe"
            row.AddressComplete = "Via dei Fornitori 1"
            ' These two columns are set through the string indexer.
            row("EntityName") = "SubPeople"
            row("EntityDescription") = "Fornitori"
            ' A blank 16×16 bitmap saved as PNG bytes serves as the image.
            row.Image = xPlanToolkit.Drawing.Image.Dialog.BitmapToBytes(New System.Drawing.Bitmap(16, 16), System.Drawing.Imaging.ImageFormat.Png)
            table.Rows.Add(row)
        End If
        Return table
    End Function

    Public Function HystoryGetList(ByVal HistoryUsername As String, ByVal HistoryDateFrom As Date, ByVal HistoryDateTo As Date) As DataPLAN_SDK.Data.Security.Security_UserActionDataTable Implements IPeople.HystoryGetList
        ' The dates are ignored; only the user name goes into the description.
        Return OneRow(New DataPLAN_SDK.Data.Security.Security_UserActionDataTable, "Azione di " & HistoryUsername)
    End Function

End Class
