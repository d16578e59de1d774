' Declares the calls a module must offer its callers: its name, description and menu entries,
' edit, trash and delete of records keyed by entity name, sub-type and id, trash listing and
' restore, relationship checks, licensing, address book search and user-action history.
' Implementers return Forms, TreeNodes and typed DataTables, and the caller uses these for display
' and data.
Namespace Common
    Public Interface IPeople

#Region "General"
        Function GetEntityName() As String
        Function GetEntityDescription() As String
        Function GetMenuItemList() As List(Of TreeNode)
        Function MenuItemClick(ByVal value As String) As Form
        Sub UpDateFeature()
        ''' <summary>
        ''' Modify returns a DialogResult so the caller can tell whether the edit was confirmed.
        ''' Trash and Delete take the same three keys but return nothing.
        ''' </summary>
        Function EntityModify(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) As DialogResult
        Sub EntityTrash(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long)
        Sub EntityDelete(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long)
        Function TrashGetList() As DataPLAN_SDK.Data.Common.TrashDataTable
        Sub TrashUndo(ByVal id As Long)
        Function RelationShipCheck(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) As DataPLAN_SDK.Data.Common.RelationShipDataTable
#End Region

#Region "License"
        Function LicenseGetNumber() As String
        Function LicenseCheck(ByVal ShowForm As Boolean) As Boolean
        Function LicenseSetValue(ByVal license As String) As Boolean
#End Region

#Region "Common"
        Function AddressBookGetList(ByVal filter As PeopleLibrary.Rules.Common.AddressBook.SearchFilter) As PeopleLibrary.Data.Common.AddressBook_CompleteDataTable

#End Region

#Region "Security"
        Function HystoryGetList(ByVal HistoryUsername As String, ByVal HistoryDateFrom As Date, ByVal HistoryDateTo As Date) As DataPLAN_SDK.Data.Security.Security_UserActionDataTable
#End Region

    End Interface
End Namespace
