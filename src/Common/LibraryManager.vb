Imports DataPLAN_SDK
Imports DataPLAN_SDK.Common
Imports zenroRioToolkit.Security
Imports PeopleLibrary.Forms.Schedule
Imports PeopleLibrary.Forms.AddressBook
Imports PeopleLibrary.Rules.Setting
Imports DataPLAN_SDK.Rules.Security

Namespace Common
''' <summary>
''' Plug-in entry point. It builds the menu branch, gates each action on this library's permission
''' and licence, and passes entity, trash, relationship and history calls on to the sub-libraries
''' loaded in the constructor.
''' </summary>
Public Class LibraryManager
    Implements ILibrary

#Region " Private Members "

    ''' <summary>
    ''' Passed unchanged to every licence check. Changing it changes which licence codes are
    ''' accepted.
    ''' </summary>
    Private m_Code As String = "93712083"
    Private Function GetRegKey() As Microsoft.Win32.RegistryKey

        ' Opened writable because LicenseCheck and LicenseSetValue call SetValue on the returned
        ' key.
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN\Library\" & Rules.Setting.Common.EntityName, True)
        If IsNothing(k) Then
            ' First run: create the key and seed License with an empty string. Callers then read
            ' an empty value rather than a missing one.
            k = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN\Library\" & Rules.Setting.Common.EntityName)
            k.SetValue("License", String.Empty)
        End If

        Return k

    End Function

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Every other member walks SubLibrary.LoadedLibrarys, so it has to be assigned here first.
    ''' Each new instance reassigns it, and only libraries in the Library\&lt;EntityName&gt; folder
    ''' that match the IPeople type name are loaded.
    ''' </summary>
    Public Sub New()

        'inizializza la sublibrary
        Rules.Setup.Common.SubLibrary = New DataPLAN_SDK.Rules.Library(My.Application.Info.DirectoryPath & "\Library\" & Rules.Setting.Common.EntityName, GetType(IPeople).ToString)

    End Sub

#End Region

#Region " Define menu items of This library "

    ''' <summary>
    ''' Return Library Name
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetEntityName() As String Implements ILibrary.GetEntityName

        Return Rules.Setting.Common.EntityName

    End Function

    ''' <summary>
    ''' Return Library Description
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetEntityDescription() As String Implements ILibrary.GetEntityDescription

        Return Rules.Setting.Common.EntityDescription

    End Function

    ''' <summary>
    ''' Return Library Menu Item List
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetMenuItemList() As System.Collections.Generic.List(Of DataPLAN_SDK.Common.TreeNode) Implements ILibrary.GetMenuItemList

        ' Without Read permission the list stays empty and the library adds nothing to the menu.
        Dim rt As New List(Of DataPLAN_SDK.Common.TreeNode)

        Dim root As DataPLAN_SDK.Common.TreeNode
        Dim node As DataPLAN_SDK.Common.TreeNode

        'Verifica i permessi
        If DataPLAN_SDK.Rules.Security.Common.CheckPermission(Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Read) Then

            'Inserisce la root
            root = New DataPLAN_SDK.Common.TreeNode
            root.Text = "- " & Rules.Setting.Common.EntityDescription
            ' The root's Value matches no case in MenuItemClick, so clicking the root opens
            ' nothing.
            root.Value = Rules.Setting.Common.EntityName
            root.Image = My.Resources.users
            root.LibraryMng = Me
            root.IsLibrary = True
            root.IsWithChild = True
            root.Expand()
            rt.Add(root)

            'Carica le sottoliobrerie
            Dim library As LibraryInfo
            ' Sub-library entries are added before the two local items, so they appear above them
            ' under the root.
            For Each library In Rules.Setup.Common.SubLibrary.LoadedLibrarys

                Dim lb As IPeople = library.CreateInstance
                For Each sub_node As Common.TreeNode In lb.GetMenuItemList()

                    root.Nodes.Add(sub_node)

                Next

            Next


            'Verifica i permessi
            If DataPLAN_SDK.Rules.Security.Common.CheckPermission(Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Read) Then

                'Inserisce le voci del menu
                node = New DataPLAN_SDK.Common.TreeNode
                node.Text = "Agenda appuntamenti"
                ' Must match the Case string in MenuItemClick exactly, or the click returns
                ' Nothing.
                node.Value = Rules.Setting.Common.EntityName & "\Schedule"
                node.Image = My.Resources.Calendar
                node.LibraryMng = Me
                node.IsLibrary = False
                root.Nodes.Add(node)

                node = New DataPLAN_SDK.Common.TreeNode
                node.Text = "Rubrica telefonica"
                node.Value = Rules.Setting.Common.EntityName & "\AddressBook"
                node.Image = My.Resources.Addressbook
                node.LibraryMng = Me
                node.IsLibrary = False
                root.Nodes.Add(node)

            End If

        End If

        Return rt

    End Function

    ''' <summary>
    ''' Codice di attivazione chiamato dal menu principale
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function MenuItemClick(ByVal value As String) As System.Windows.Forms.Form Implements ILibrary.MenuItemClick

        'Verify license
        If LicenseCheck(True) Then
            ' A failed licence check or an unknown value returns Nothing, so callers must handle a
            ' missing form.
            Select Case value
                Case Rules.Setting.Common.EntityName & "\Schedule"
                    Return New frmSchedule
                Case Rules.Setting.Common.EntityName & "\AddressBook"
                    Return New frmAddressBook(True)
            End Select
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Update Featury
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpDateFeature() Implements ILibrary.UpDateFeature

        Dim imngr As IPeople
        ' A fresh instance is created for each sub-library on every call, and no permission is
        ' checked here.
        For Each library As LibraryInfo In Rules.Setup.Common.SubLibrary.LoadedLibrarys

            imngr = library.CreateInstance
            imngr.UpDateFeature()

        Next

    End Sub

#End Region

#Region " Entity Manage "

    ''' <summary>
    ''' Modify selected Entity
    ''' </summary>
    ''' <param name="EntityName">Entity Name</param>
    ''' <param name="SubEntityType">Sub Entity Type if used, otherwise use 0</param>
    ''' <param name="id">Entity Id (Primary Key)</param>
    ''' <remarks></remarks>
    Function EntityModify(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) As System.Windows.Forms.DialogResult Implements ILibrary.EntityModify

        'Controlla i permessi (accesso al menu)
        If DataPLAN_SDK.Rules.Security.Common.CheckPermission(Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Read) Then
            ' The first sub-library whose GetEntityName equals EntityName handles the call. With
            ' no match or no permission, the function ends without Return and yields
            ' DialogResult.None.
            For Each library As LibraryInfo In Rules.Setup.Common.SubLibrary.LoadedLibrarys

                Dim lb As IPeople = library.CreateInstance
                If EntityName = lb.GetEntityName Then
                    Return lb.EntityModify(EntityName, SubEntityType, id)
                End If

            Next
        End If

    End Function

    ''' <summary>
    ''' Trash selected Entity
    ''' </summary>
    ''' <param name="EntityName">Entity Name</param>
    ''' <param name="SubEntityType">Sub Entity Type if used, otherwise use 0</param>
    ''' <param name="id">Entity Id (Primary Key)</param>
    ''' <remarks></remarks>
    Sub EntityTrash(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) Implements ILibrary.EntityTrash

        'Controlla i permessi (accesso al menu)
        If DataPLAN_SDK.Rules.Security.Common.CheckPermission(Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Read) Then
            ' Only the first matching sub-library trashes the entity. With no match nothing
            ' happens and no error is raised.
            For Each library As LibraryInfo In Rules.Setup.Common.SubLibrary.LoadedLibrarys

                Dim lb As IPeople = library.CreateInstance
                If EntityName = lb.GetEntityName Then
                    lb.EntityTrash(EntityName, SubEntityType, id)
                    Exit Sub

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Delete selected Entity, Note: This operation isn't Undo
    ''' </summary>
    ''' <param name="EntityName">Entity Name</param>
    ''' <param name="SubEntityType">Sub Entity Type if used, otherwise use 0</param>
    ''' <param name="id">Entity Id (Primary Key)</param>
    ''' <remarks></remarks>
    Sub EntityDelete(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) Implements ILibrary.EntityDelete

        'Controlla i permessi (accesso al menu)
        If DataPLAN_SDK.Rules.Security.Common.CheckPermission(Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Read) Then
            ' The delete goes only to the first matching sub-library. With no match or no
            ' permission the call does nothing.
            For Each library As LibraryInfo In Rules.Setup.Common.SubLibrary.LoadedLibrarys

                Dim lb As IPeople = library.CreateInstance
                If EntityName = lb.GetEntityName Then
                    lb.EntityDelete(EntityName, SubEntityType, id)
                    Exit Sub

                End If

            Next

        End If

    End Sub

#End Region

#Region " Delete Manage "

    ''' <summary>
    ''' Get Trash List
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function TrashGetList() As DataPLAN_SDK.Data.Common.TrashDataTable Implements ILibrary.TrashGetList

        ' Each sub-library's rows are merged into one table. Without permission or sub-libraries
        ' the table comes back empty.
        Dim dt As New DataPLAN_SDK.Data.Common.TrashDataTable

        'Controlla i permessi (accesso al menu)
        If DataPLAN_SDK.Rules.Security.Common.CheckPermission(Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Read) Then

            Dim lb As IPeople
            For Each library As LibraryInfo In Rules.Setup.Common.SubLibrary.LoadedLibrarys

                lb = library.CreateInstance

                'Inserisce nel datatable
                dt.Merge(lb.TrashGetList)

            Next

        End If

        Return dt

    End Function

    ''' <summary>
    ''' Undo trash for selected Entity
    ''' </summary>
    ''' <param name="EntityName">Entity Name</param>
    ''' <param name="SubEntityType">Sub Entity Type if used, otherwise use 0</param>
    ''' <param name="id">Entity Id (Primary Key)</param>
    ''' <remarks></remarks>
    Sub TrashUndo(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) Implements ILibrary.TrashUndo

        'Controlla i permessi (accesso al menu)
        If DataPLAN_SDK.Rules.Security.Common.CheckPermission(Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Read) Then
            For Each library As LibraryInfo In Rules.Setup.Common.SubLibrary.LoadedLibrarys
                Dim lb As IPeople = library.CreateInstance
                ' EntityName only selects the sub-library. SubEntityType is not forwarded, only
                ' id.
                If lb.GetEntityName = EntityName Then
                    lb.TrashUndo(id)
                    Exit Sub
                End If
            Next
        End If

    End Sub

#End Region

#Region " RelationShip Manage "

    ''' <summary>
    ''' Check RelationShip before Delete Entity
    ''' </summary>
    ''' <param name="EntityName">Entity Name</param>
    ''' <param name="SubEntityType">Sub Entity Type if used, otherwise use 0</param>
    ''' <param name="id">Entity Id (Primary Key)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function RelationShipCheck(ByVal EntityName As String, ByVal SubEntityType As Integer, ByVal id As Long) As DataPLAN_SDK.Data.Common.RelationShipDataTable Implements ILibrary.RelationShipCheck

        Dim dt As New DataPLAN_SDK.Data.Common.RelationShipDataTable

        Dim lb As IPeople
        ' Every sub-library is asked whatever EntityName is, so links held by any of them are
        ' collected. No permission check applies here.
        For Each library As LibraryInfo In Rules.Setup.Common.SubLibrary.LoadedLibrarys

            lb = library.CreateInstance

            'Inserisce nel datatable
            dt.Merge(lb.RelationShipCheck(EntityName, SubEntityType, id))

        Next

        Return dt

    End Function

#End Region

#Region " License manage "

    ''' <summary>
    ''' Restituisce il numero di serie della licenza
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function LicenseGetNumber() As String Implements DataPLAN_SDK.Common.ILibrary.LicenseGetNumber

        'Prova a prendere il valore dal registry
        Return GetRegKey.GetValue("License")

    End Function
    ''' <summary>
    ''' Verifica la presenza di una licenza non scaduta
    ''' </summary>
    ''' <param name="ShowForm">true o false</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function LicenseCheck(ByVal ShowForm As Boolean) As Boolean Implements DataPLAN_SDK.Common.ILibrary.LicenseCheck

        Dim key As Microsoft.Win32.RegistryKey = GetRegKey()
        ' On a newly created key this is the empty string seeded by GetRegKey.
        Dim Code As String = key.GetValue("License")

        If zenroRioToolkit.Security.License.Check(Code, m_Code, zenroRioToolkit.Security.License.clientType.DEMO, Rules.Setting.Common.EntityDescription, ShowForm) Then

            ' The value in Code is written back under License only when the check passes. A failed
            ' check leaves the registry untouched.
            key.SetValue("License", Code)
            Return True
        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Modifica o inserisce la licenza
    ''' </summary>
    ''' <param name="license"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LicenseSetValue(ByVal license As String) As Boolean Implements DataPLAN_SDK.Common.ILibrary.LicenseSetValue

        Try

            Dim key As Microsoft.Win32.RegistryKey = GetRegKey()

            ' ShowForm is False so no dialog appears. The licence is stored only if it passes the
            ' same check LicenseCheck uses.
            If zenroRioToolkit.Security.License.Check(license, m_Code, zenroRioToolkit.Security.License.clientType.DEMO, Rules.Setting.Common.EntityDescription, False) Then

                key.SetValue("License", license)

                Return True

            Else

                Return False

            End If

        Catch ex As Exception

            ' Any exception from the registry or the check returns False, and the stored licence
            ' is left as it was.
            Return False

        End Try

    End Function

#End Region

#Region " Options Manage "

    ''' <summary>
    ''' Restituisce un TabPage contenente la gestione delle opzioni specifiche della libreria
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetTabPageOptions() As System.Windows.Forms.TabPage Implements DataPLAN_SDK.Common.ILibrary.GetTabPageOptions

        ' This library has no options page.
        Return Nothing

    End Function

#End Region

#Region " Hystory "

    ''' <summary>
    ''' Return Hystory list
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function HystoryGetList(ByVal HistoryUser As String, ByVal HistoryDateFrom As Date, ByVal HistoryDateTo As Date) As DataPLAN_SDK.Data.Security.Security_UserActionDataTable Implements DataPLAN_SDK.Common.ILibrary.HystoryGetList

        Dim dt As New DataPLAN_SDK.Data.Security.Security_UserActionDataTable

        'Controlla i permessi (accesso al menu)
        If DataPLAN_SDK.Rules.Security.Common.CheckPermission(Rules.Setting.Common.EntityName, DataPLAN_SDK.Rules.Security.Common.PermitionType.Read) Then
            For Each library As LibraryInfo In Rules.Setup.Common.SubLibrary.LoadedLibrarys
                Dim lb As IPeople = library.CreateInstance
                'Inserisce nel datatable
                dt.Merge(lb.HystoryGetList(HistoryUser, HistoryDateFrom, HistoryDateTo))
            Next
        End If

        Return dt

    End Function

#End Region

End Class
End Namespace
