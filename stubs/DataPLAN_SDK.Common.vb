' Stand-in for the host SDK's DataPLAN_SDK.Common (the host program is its maker's and not to be had):
' the plug-in contract, the menu node and the loaded-library record, with only the members this project calls.
Namespace DataPLAN_SDK.Common

    ''' <summary>
    ''' What the host calls on a plug-in's start class.
    ''' </summary>
    Public Interface ILibrary
        Function GetEntityName() As String
        Function GetEntityDescription() As String
        Function GetMenuItemList() As List(Of TreeNode)
        Function MenuItemClick(ByVal value As String) As Form
        Sub UpDateFeature()
        Function EntityModify(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) As DialogResult
        Sub EntityTrash(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long)
        Sub EntityDelete(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long)
        Function TrashGetList() As Data.Common.TrashDataTable
        Sub TrashUndo(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long)
        Function RelationShipCheck(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) As Data.Common.RelationShipDataTable
        Function LicenseGetNumber() As String
        Function LicenseCheck(ByVal ShowForm As Boolean) As Boolean
        Function LicenseSetValue(ByVal license As String) As Boolean
        Function GetTabPageOptions() As TabPage
        Function HystoryGetList(ByVal HistoryUser As String, ByVal HistoryDateFrom As Date, ByVal HistoryDateTo As Date) As Data.Security.Security_UserActionDataTable
    End Interface

    ''' <summary>
    ''' A menu node as the host reads it.
    ''' </summary>
    Public Interface ITreeNode
        Property Value() As String
        Property Text() As String
        Property Image() As System.Drawing.Image
        Function EntityName() As String
        Function EntityDescription() As String
        ReadOnly Property LicenseGetNumber() As String
        ReadOnly Property LicenseCheck(ByVal ShowForm As Boolean) As Boolean
        ReadOnly Property LicenseSetValue(ByVal license As String) As Boolean
        Property IsLibrary() As Boolean
        Property IsWithChild() As Boolean
        ReadOnly Property Nodes() As TreeNodeCollection
    End Interface

    ''' <summary>
    ''' The host's menu node: a click asks LibraryMng for the form of Value.
    ''' </summary>
    Public Class TreeNode
        Inherits System.Windows.Forms.TreeNode

        Public Value As String
        Public Image As System.Drawing.Image
        Public IsLibrary As Boolean
        Public IsWithChild As Boolean
        Public LibraryMng As ILibrary

        Public Function Invoke_Click() As Form
            Return LibraryMng.MenuItemClick(Value)
        End Function

    End Class

    ''' <summary>
    ''' One class found by DataPLAN_SDK.Rules.Library.
    ''' </summary>
    Public Class LibraryInfo

        Private m_Type As Type

        Public Sub New(ByVal type As Type)
            m_Type = type
        End Sub

        Public Function CreateInstance() As Object
            Return Activator.CreateInstance(m_Type)
        End Function

    End Class

End Namespace
