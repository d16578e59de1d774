Imports DataPLAN_SDK.Rules.Security.Common
Imports PeopleLibrary.Data
Imports PeopleLibrary.Forms.AddressBook
Imports PeopleLibrary.Rules.Common

''' <summary>
''' The address book: frmAddressBook as the user drives it, and the rules it calls. The sub-library
''' adds its contact Verdi Giuseppe when no filter is set.
''' </summary>
Public Class AddressBookTests
    Inherits HostTest

    ''' <summary>
    ''' Builds a one-row AddressBookDataTable and passes it to AddressBook.AddNew, so contacts go in
    ''' through the same rule the forms call. Every column gets a value: the optional texts default
    ''' to "" and _Private to False. With Add denied, AddNew throws, which
    ''' RulesRefuseWithoutPermission relies on.
    ''' </summary>
    Friend Shared Sub AddContact(ByVal name As String, Optional ByVal address As String = "", Optional ByVal email As String = "", Optional ByVal web As String = "", Optional ByVal phone As String = "", Optional ByVal fax As String = "")
        Dim table As New Common.AddressBookDataTable
        Dim row As Common.AddressBookRow = table.NewRow
        row.NameComplete = name
        row.AddressComplete = address
        row.Email = email
        row.Web = web
        row.PhoneHome = phone
        row.PhoneFax = fax
        row.PhoneMobile = ""
        row.PhoneOffice = ""
        row.Occupation = ""
        row.Firm = ""
        row.Notes = ""
        row._Private = False
        table.Rows.Add(row)
        AddressBook.AddNew(table)
    End Sub

    ''' <summary>
    ''' Sorting makes the expected strings independent of the order GetList returns. OrderBy uses
    ''' the default culture-aware comparison, which is why lowercase "d'Angelo Rita" is expected
    ''' between "Bianchi Anna" and "Rossi Mario" rather than after "Verdi Giuseppe". An empty result
    ''' joins to "".
    ''' </summary>
    Private Shared Function Found(ByVal filter As AddressBook.SearchFilter) As String
        Return String.Join("|", AddressBook.GetList(filter).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NameComplete"))).OrderBy(Function(n) n))
    End Function

    ''' <summary>
    ''' Reads grid column 4 in displayed order, unsorted, so assertions made with it also check the
    ''' grid's row order. Column 3 holds the entity description and column 0 the id that GetSingle
    ''' takes.
    ''' </summary>
    Private Shared Function Names(ByVal frm As frmAddressBook) As String
        Return String.Join("|", frm.DGW.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(4).Value)))
    End Function

    <Fact>
    Public Sub ListShowsOwnContactsAndTheSubLibrarys()
        AddContact("Rossi Mario")
        AddContact("Bianchi Anna")
        Dim frm = Shown(New frmAddressBook(True))
        ' Three rows: the two contacts added here plus the sub-library's one.
        Assert.Equal("Trovati: 3", frm.lblRowCount.Text)
        ' The plug-in's own contacts come first, in the order they were added, and the
        ' sub-library's contact comes after them.
        Assert.Equal("Rossi Mario|Bianchi Anna|Verdi Giuseppe", Names(frm))
        ' "Anagrafica" is this plug-in's entity description, as LibraryManagerTests checks.
        ' "Fornitori" marks the row that comes from the sub-library.
        Assert.Equal({"Anagrafica", "Anagrafica", "Fornitori"}, frm.DGW.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value))
        ' Every row of the merged list carries a non-empty image, including the sub-library's row.
        Assert.All(AddressBook.GetList(Nothing).Rows.Cast(Of Common.AddressBook_CompleteRow), Sub(r) Assert.NotEmpty(r.Image))
    End Sub

    <Fact>
    Public Sub SearchNarrowsTheListAndCancelKeepsIt()
        AddContact("Rossi Mario")
        AddContact("Bianchi Anna")
        Dim frm = Shown(New frmAddressBook(True))
        ' The first modal form answered is the filter form. With a name filter set, only Rossi
        ' Mario is left, and the sub-library's contact drops out too.
        WithAnswers(Sub() frm.btnList.PerformClick(),
                    Sub(f)
                        CType(f, frmAddressBook_SearchFilter).txtName.Text = "Rossi"
                        CType(f, frmAddressBook_SearchFilter).btnOK.PerformClick()
                    End Sub)
        Assert.Equal("Trovati: 1", frm.lblRowCount.Text)
        WithAnswers(Sub() frm.btnList.PerformClick(),
                    Sub(f)
                        ' Reopening the filter form shows the last filter's text. Cancel must then
                        ' leave both the filter and the list as they were, despite the text typed
                        ' before it.
                        Assert.Equal("Rossi", CType(f, frmAddressBook_SearchFilter).txtName.Text)
                        CType(f, frmAddressBook_SearchFilter).txtName.Text = "Bianchi"
                        CType(f, frmAddressBook_SearchFilter).btnCancel.PerformClick()
                    End Sub)
        Assert.Equal("Rossi Mario", Names(frm))
    End Sub

    <Fact>
    Public Sub SearchFilterNarrowsByEachField()
        AddContact("Rossi Mario", "Via Roma 1", "mario@rossi.it", "www.rossi.it", "06 111")
        AddContact("Bianchi Anna", "Corso Milano 2", "anna@posta.com", "www.anna.org", fax:="02 999")
        AddContact("d'Angelo Rita", "Piazza Roma 3", "rita@posta.com", phone:="06 222")
        ' With no filter, all four contacts come back, including the sub-library's.
        Assert.Equal("Bianchi Anna|d'Angelo Rita|Rossi Mario|Verdi Giuseppe", Found(Nothing))
        ' Name matches anywhere inside the name: "ossi" finds "Rossi".
        Assert.Equal("Rossi Mario", Found(New AddressBook.SearchFilter With {.Name = "ossi"}))
        ' A filter holding an apostrophe must still match as plain text.
        Assert.Equal("d'Angelo Rita", Found(New AddressBook.SearchFilter With {.Name = "d'A"}))
        Assert.Equal("d'Angelo Rita|Rossi Mario", Found(New AddressBook.SearchFilter With {.Address = "Roma"}))
        Assert.Equal("Bianchi Anna|d'Angelo Rita", Found(New AddressBook.SearchFilter With {.Email = "posta"}))
        Assert.Equal("Bianchi Anna", Found(New AddressBook.SearchFilter With {.Web = ".org"}))
        ' "06" matches the home phones "06 111" and "06 222". The next line shows that fax numbers
        ' are searched as well: "999" finds only Bianchi Anna's fax "02 999".
        Assert.Equal("d'Angelo Rita|Rossi Mario", Found(New AddressBook.SearchFilter With {.Phone = "06"}))
        Assert.Equal("Bianchi Anna", Found(New AddressBook.SearchFilter With {.Phone = "999"}))
        ' The uppercase letter "D" finds "d'Angelo Rita", so the initial letter matches regardless
        ' of case.
        Assert.Equal("d'Angelo Rita", Found(New AddressBook.SearchFilter With {.Letter = "D"}))
        ' Fields combine with AND: Rossi lives in Via Roma, so Name "Rossi" together with Address
        ' "Milano" finds nobody.
        Assert.Equal("", Found(New AddressBook.SearchFilter With {.Name = "Rossi", .Address = "Milano"}))
    End Sub

    <Fact>
    Public Sub NewContactWithF3IsSavedAndListed()
        Dim frm = Shown(New frmAddressBook(True))
        ' F3 opens the card in new mode. Saving it asks "Sei sicuro?" as a second modal dialog, so
        ' that answer is queued after the card's answer, because WithAnswers replies in the order
        ' the dialogs open.
        WithAnswers(Sub() Press(frm, Keys.F3),
                    Sub(f)
                        Dim card = CType(f, frmAddressBook_Single)
                        Assert.Equal("Inserimento nuovo nominativo rubrica...", card.Text)
                        card.txtNameComplete.Text = "Rossi Mario"
                        card.txtAddressComplete.Text = "Via Roma 1"
                        card.txtEmail.Text = "mario@rossi.it"
                        card.chkPrivate.Checked = True
                        card.btnSave.PerformClick()
                    End Sub,
                    Message("Sei sicuro?", DialogResult.Yes))
        ' Two rows: the new contact plus the sub-library's.
        Assert.Equal("Trovati: 2", frm.lblRowCount.Text)
        ' The new contact is listed first, and its id is read from cell 0.
        Dim stored = AddressBook.GetSingle(frm.DGW.Rows(0).Cells(0).Value)(0)
        Assert.Equal({"Rossi Mario", "Via Roma 1", "mario@rossi.it"}, {stored.NameComplete, stored.AddressComplete, stored.Email})
        Assert.True(stored._Private)
    End Sub

    <Fact>
    Public Sub ModifyWithF2LoadsTheContactAndSavesIt()
        AddContact("Rossi Mario", "Via Roma 1", phone:="06 111")
        Dim frm = Shown(New frmAddressBook(True))
        WithAnswers(Sub() Press(frm, Keys.F2),
                    Sub(f)
                        Dim card = CType(f, frmAddressBook_Single)
                        ' F2 opens the card on the first row, filled in from the stored contact.
                        Assert.Equal({"Rossi Mario", "Via Roma 1", "06 111"}, {card.txtNameComplete.Text, card.txtAddressComplete.Text, card.txtPhoneHome.Text})
                        card.txtNameComplete.Text = "Rossi Mario Luigi"
                        card.btnSave.PerformClick()
                    End Sub,
                    Message("Sei sicuro?", DialogResult.Yes))
        Assert.Equal("Rossi Mario Luigi|Verdi Giuseppe", Names(frm))
        ' frm.Id names the edited contact afterwards, and the home phone, left untouched in the
        ' card, is still saved.
        Assert.Equal("06 111", AddressBook.GetSingle(frm.Id)(0).PhoneHome)
    End Sub

    <Fact>
    Public Sub EscapeThenNoLeavesTheNewContactUnsaved()
        ' An id of 0 gives a card for a new contact.
        Dim card As New frmAddressBook_Single(0)
        Assert.Equal(DialogResult.Cancel, EscapedWithoutSaving(card, card.txtNameComplete, "Rossi Mario"))
        ' Nothing was saved: only the sub-library's contact is left.
        Assert.Equal("Verdi Giuseppe", Found(Nothing))
    End Sub

    <Fact>
    Public Sub ModifyOfAnotherEntitysContactGoesToItsLibrary()
        Dim frm = Shown(New frmAddressBook(True))
        ' With no contacts of its own in the list, row 0 is the sub-library's contact.
        SelectRow(frm.DGW, 0)
        ' No dialog is expected: the edit goes to the sub-library's EntityModify with entity
        ' "SubPeople" and that contact's id 7.
        WithAnswers(Sub() Raise(frm.DGW, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0)))
        Assert.Equal({"EntityModify SubPeople 7"}, SubLibraryCalls)
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstThenDeletesTheContact()
        AddContact("Rossi Mario")
        AddContact("Bianchi Anna")
        Dim frm = Shown(New frmAddressBook(True))
        ' Row 1 is Bianchi Anna, since the plug-in's own contacts are listed in the order they
        ' were added.
        SelectRow(frm.DGW, 1)
        WithAnswers(Sub() Press(frm, Keys.Delete), Message("Sei sicuro?", DialogResult.No))
        Assert.Equal("Trovati: 3", frm.lblRowCount.Text)
        SelectRow(frm.DGW, 1)
        WithAnswers(Sub() frm.btnDelete.PerformClick(), Message("Sei sicuro?", DialogResult.Yes))
        Assert.Equal("Rossi Mario|Verdi Giuseppe", Names(frm))
    End Sub

    ''' <summary>
    ''' The host's main window, as frmAddressBook calls it late-bound.
    ''' </summary>
    Public Class HostWindow
        Inherits Form
        ''' <summary>
        ''' Counts the calls frmAddressBook makes on its MdiParent. The call is late-bound, so Trash
        ''' must stay public, with this name and no parameters.
        ''' </summary>
        Public TrashCalls As Integer
        Public Sub Trash()
            TrashCalls += 1
        End Sub
    End Class

    <Fact>
    Public Sub DeleteOfAnotherEntitysContactTrashesItAndRefreshesTheHostsTrash()
        ' MdiParent can be set only on an MDI container. The host is shown before the list.
        Dim host As New HostWindow With {.IsMdiContainer = True}
        Dim frm As New frmAddressBook(True) With {.MdiParent = host}
        Shown(host)
        Shown(frm)
        SelectRow(frm.DGW, 0)
        ' Deleting the sub-library's contact sends it to EntityTrash rather than deleting it, and
        ' then the host's Trash is called once.
        WithAnswers(Sub() Press(frm, Keys.Delete), Message("Sei sicuro?", DialogResult.Yes))
        Assert.Equal({"EntityTrash SubPeople 7"}, SubLibraryCalls)
        Assert.Equal(1, host.TrashCalls)
    End Sub

    <Fact>
    Public Sub PickingAContactClosesWithItsRow()
        AddContact("Rossi Mario", "Via Roma 1")
        AddContact("Bianchi Anna", "Corso Milano 2")
        ' With DoubleClickModify off, the list works as a picker: Space and double-click choose a
        ' row instead of editing it.
        Dim frm As New frmAddressBook(True) With {.DoubleClickModify = False}
        Dim result As DialogResult
        ' Here the list itself is the modal form being answered. Row 1 is Bianchi Anna.
        WithAnswers(Sub() result = frm.ShowDialog(), Sub(f)
                                                         SelectRow(frm.DGW, 1)
                                                         Press(frm.DGW, Keys.Space)
                                                     End Sub)
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal({"Bianchi Anna", "Corso Milano 2"}, {frm.NameComplete, frm.AddressComplete})
        ' The picked Id matches the stored id that a name filter finds for Bianchi.
        Assert.Equal(AddressBook.GetList(New AddressBook.SearchFilter With {.Name = "Bianchi"})(0).Id, frm.Id)
        ' The same form can be shown again: a double-click on row 0 now picks Rossi Mario.
        WithAnswers(Sub() result = frm.ShowDialog(), Sub(f)
                                                         SelectRow(frm.DGW, 0)
                                                         Raise(frm.DGW, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
                                                     End Sub)
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal("Rossi Mario", frm.NameComplete)
    End Sub

    <Fact>
    Public Sub WithoutModifyPermissionNewModifyAndDeleteAreOff()
        AddContact("Rossi Mario")
        Deny(PermitionType.Modify)
        Dim frm = Shown(New frmAddressBook(True))
        AssertEditingOff(frm, frm.btnNew, frm.btnModify, frm.btnDelete, frm.btnNewContext, frm.btnModifyContext, frm.btnDeleteContext)
        ' The list still loads, because only Modify is denied, not Read or Access.
        Assert.Equal("Trovati: 2", frm.lblRowCount.Text)
    End Sub

    <Fact>
    Public Sub RulesRefuseWithoutPermission()
        AddContact("Rossi Mario")
        Deny(PermitionType.Modify)
        ' Denials add up through this method and are only restored on Dispose. Delete needs
        ' Modify, and a refused delete leaves both contacts in place.
        Assert.Throws(Of Security.SecurityException)(Sub() AddressBook.Delete(AddressBook.GetList(Nothing)(0).Id))
        Assert.Equal("Rossi Mario|Verdi Giuseppe", Found(Nothing))
        Deny(PermitionType.Add)
        Assert.Throws(Of Security.SecurityException)(Sub() AddContact("Rossi Mario"))
        Deny(PermitionType.Access)
        Assert.Throws(Of Security.SecurityException)(Sub() AddressBook.GetList(Nothing))
    End Sub

End Class
