Imports DataPLAN_SDK.Rules.Security

''' <summary>
''' LibraryManager as the host calls it; the sub-library SubPeople lies in Library\PeopleLibrary.
''' </summary>
Public Class LibraryManagerTests
    Inherits HostTest

    <Fact>
    Public Sub IdentifiesThePlugIn()
        ' The description returned here is the one the address book shows in its column 3.
        Assert.Equal("PeopleLibrary", Library.GetEntityName)
        Assert.Equal("Anagrafica", Library.GetEntityDescription)
        Assert.Null(Library.GetTabPageOptions)
    End Sub

    <Fact>
    Public Sub MenuHoldsSubLibraryNodesBeforeOwnItems()
        Dim menu = Library.GetMenuItemList
        Assert.Equal("- Anagrafica", Assert.Single(menu).Text)
        ' Under the plug-in's single top node, the sub-library's node "Fornitori" comes before the
        ' plug-in's own items.
        Assert.Equal({"Fornitori", "Agenda appuntamenti", "Rubrica telefonica"}, menu(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Same(Library, menu(0).LibraryMng)
    End Sub

    <Fact>
    Public Sub MenuClickGivesNoFormWhileTheLicenceIsRefused()
        For Each node As TreeNode In Library.GetMenuItemList(0).Nodes
            ' Invoke_Click is reached late-bound through CObj. Each node yields Nothing because
            ' the licence stub refuses every code.
            Assert.Null(CObj(node).Invoke_Click())
        Next
        Assert.Null(Library.MenuItemClick("PeopleLibrary\AddressBook"))
    End Sub

    <Fact>
    Public Sub LicenceCodeIsRefusedAndNotStored()
        ' A refused code is not kept, so the number stays "".
        Assert.False(Library.LicenseSetValue("1234-5678"))
        Assert.Equal("", Library.LicenseGetNumber)
        Assert.False(Library.LicenseCheck(False))
    End Sub

    <Fact>
    Public Sub UpDateFeatureReachesTheSubLibrary()
        Library.UpDateFeature()
        Assert.Equal({"UpDateFeature"}, SubLibraryCalls)
    End Sub

    <Fact>
    Public Sub EntityCallsGoToTheSubLibraryOfThatName()
        ' Calls reach only the sub-library whose name matches. For "Other" nothing is recorded,
        ' and EntityModify gives None.
        Assert.Equal(DialogResult.OK, Library.EntityModify("SubPeople", 0, 5))
        Assert.Equal(DialogResult.None, Library.EntityModify("Other", 0, 5))
        Library.EntityTrash("SubPeople", 0, 6)
        Library.EntityTrash("Other", 0, 6)
        Library.EntityDelete("SubPeople", 0, 7)
        Library.TrashUndo("SubPeople", 1, 8)
        Library.TrashUndo("Other", 1, 8)
        Assert.Equal({"EntityModify SubPeople 5", "EntityTrash SubPeople 6", "EntityDelete SubPeople 7", "TrashUndo 8"}, SubLibraryCalls)
    End Sub

    <Fact>
    Public Sub ListsAreMergedFromTheSubLibraries()
        Assert.Equal("Fornitore cestinato", Assert.Single(Library.TrashGetList.Rows)("Description"))
        Assert.Equal("Legato a Other 3", Assert.Single(Library.RelationShipCheck("Other", 0, 3).Rows)("Description"))
        Assert.Equal("Azione di mario", Assert.Single(Library.HystoryGetList("mario", Today, Today).Rows)("Description"))
    End Sub

    <Fact>
    Public Sub WithoutReadPermissionMenuAndListsAreEmptyAndNothingIsRouted()
        ' Without Read, the menu and the lists come back empty, and no call reaches the
        ' sub-library.
        Deny(PermitionType.Read)
        Assert.Empty(Library.GetMenuItemList)
        Assert.Empty(Library.TrashGetList.Rows)
        Assert.Empty(Library.HystoryGetList("mario", Today, Today).Rows)
        Assert.Equal(DialogResult.None, Library.EntityModify("SubPeople", 0, 5))
        Library.EntityTrash("SubPeople", 0, 6)
        Library.EntityDelete("SubPeople", 0, 7)
        Library.TrashUndo("SubPeople", 0, 8)
        Assert.Empty(SubLibraryCalls)
    End Sub

End Class
