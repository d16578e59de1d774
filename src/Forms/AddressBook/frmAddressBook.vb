Imports PeopleLibrary.Rules.Common
Imports xPlanToolkit.Windows.Form.MessageBox
Imports DataPLAN_SDK.Rules.Security
Imports PeopleLibrary.Rules.Setup
Imports DataPLAN_SDK.Common

Namespace Forms.AddressBook
Public Class frmAddressBook
    '------------------------------------------------------------------------------------------------
    '   Proprietà per Restituire l'id,Nome,Indirizzo completo
    '------------------------------------------------------------------------------------------------
#Region " Get Properties "
    ' Restituisce l'id
    Public ReadOnly Property Id() As Long
        Get
            If DGW.SelectedRows.Count > 0 Then
                ' Cells(0) is the hidden Id column. It returns -1 when no row is selected, so
                ' callers must check for -1 before using the value.
                Return DGW.SelectedRows(0).Cells(0).Value
            Else
                Return -1
            End If
        End Get
    End Property
    Public ReadOnly Property NameComplete() As String
        Get
            If DGW.SelectedRows.Count > 0 Then
                ' Cells(4) is NameComplete and depends on the column order set in the designer. It
                ' returns an empty string when nothing is selected.
                Return DGW.SelectedRows(0).Cells(4).Value
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property AddressComplete() As String
        Get
            If DGW.SelectedRows.Count > 0 Then
                ' Cells(5) is AddressComplete, with the same column-order dependency as the
                ' properties above.
                Return DGW.SelectedRows(0).Cells(5).Value
            Else
                Return String.Empty
            End If
        End Get
    End Property
#End Region
    '------------------------------------------------------------------------------------------------
    '   Variabili di default per Filtro Ricerca
    '------------------------------------------------------------------------------------------------
#Region " Costructors "
    ' Costruttore di Default non filtrata
    Public Sub New(Optional ByVal ToFilter As Boolean = False)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Inizializza il filtro standard per rubrica
        m_frmSearch = New frmAddressBook_SearchFilter(m_Filter)

    End Sub
#End Region
    '------------------------------------------------------------------------------------------------
    '   Form Eventi
    '------------------------------------------------------------------------------------------------
#Region " Form Eventi "
    ' Caricamento della form
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Effettua la query principale
        Grid_Fill()
        ' Se l'utente ha permesso di modificare il tipo lascia abilitati altrimenti disabilita il check
        Dim enabled As Boolean = DataPLAN_SDK.Rules.Security.CheckPermission(Rules.Setting.EntityName, DataPLAN_SDK.Rules.Security.PermitionType.Modify)
        ' ToolStrip
        Me.btnNew.Enabled = enabled
        ' The keyboard shortcuts and double click check these Enabled flags, so permission also
        ' applies to F2, F3, Delete and mouse actions.
        Me.btnModify.Enabled = enabled
        Me.btnDelete.Enabled = enabled
        ' ContextMenu
        Me.btnNewContext.Enabled = enabled
        Me.btnModifyContext.Enabled = enabled
        Me.btnDeleteContext.Enabled = enabled

    End Sub
    ' Eventi della Form 
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Selezione del tasto premuto
        Select Case e.KeyCode
            ' The form has KeyPreview set, so these keys reach this handler before the grid sees
            ' them.
            Case Keys.Escape
                ' Chiude la maschera
                Me.Dispose()
            Case Keys.F5
                ' Aggiorna griglia
                Grid_Fill()
            Case Keys.F2
                ' Modifica
                If btnModify.Enabled Then
                    Call btnModify_Click(btnModify, EventArgs.Empty)
                End If
            Case Keys.F3
                ' Nuovo
                If btnNew.Enabled Then
                    Call btnNew_Click(btnNew, EventArgs.Empty)
                End If
            Case Keys.Delete
                ' Elimina
                If btnDelete.Enabled Then
                    Call btnDelete_Click(btnDelete, EventArgs.Empty)
                End If
        End Select
    End Sub
#End Region
    '------------------------------------------------------------------------------------------------
    '   Gestione Dati Griglia Riepilogativa
    '------------------------------------------------------------------------------------------------
#Region " Gestione Dati "
    ' Variabile per il Filtro
    Private m_Filter As Rules.Common.AddressBook.SearchFilter
    ' Se true filtra i dati
    Private m_ToFilter As Boolean = False
    '-----------------------------------------------------------------------------------------
    '   Procedura per Griglia di Selezione per Rubrica
    '-----------------------------------------------------------------------------------------
    ' Procedura di ricerca 
    Public Sub Requery()
        ' The same search form instance is reused, so it keeps the values entered the last time it
        ' was shown.
        ' Visualizza la ricerca
        If m_frmSearch.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Imposta il filtro
            m_Filter = m_frmSearch.Filter
        Else
            ' On cancel, the previous filter and the current grid contents are left unchanged.
            Exit Sub
        End If
        ' Ricarica tabella
        Grid_Fill()
    End Sub

    ' Eseguo la query e aggiorno la griglia
    Private Sub Grid_Fill(Optional ByVal RowIndex As Integer = 0)
        Try
            ' The grid and toolbar stay disabled while loading, and the Finally re-enables them
            ' even when GetList fails.
            DGW.Enabled = False
            Me.tsMain.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            ' Carica riepilogo della agenda
            Dim dt = Rules.Common.AddressBook.GetList(m_Filter)
            ' This binds the returned list directly to the grid and replaces the BindingSource
            ' assigned in the designer.
            DGW.DataSource = dt
            ' Seleziona la prima riga
            If DGW.RowCount > 0 Then
                ' RowIndex is the row selected before the reload. If the new list has fewer rows,
                ' this index can fall past the end, and the Catch reports the exception.
                DGW.Rows(RowIndex).Selected = True
            End If
            ' Aggiorna il numero di righe
            Me.lblRowCount.Text = "Trovati: " & DGW.RowCount
        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW.Enabled = True
            Me.tsMain.Enabled = True
        End Try
    End Sub
#End Region
    '-----------------------------------------------------------------------------------------
    '   Eventi delle Griglie di visualizzazione o del menu contesto
    '-----------------------------------------------------------------------------------------
#Region " Controlli Eventi "
    ' Nuovo
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click, btnNewContext.Click
        ' The Id passed here is 0. The grid reloads and selects row 0 only when the dialog returns
        ' OK.
        Dim newRecord As New frmAddressBook_Single(0)
        If newRecord.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Aggiorna tabella
            Grid_Fill()
        End If
        newRecord = Nothing
    End Sub
    ' Modifica
    Private Sub btnModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModifyContext.Click, btnModify.Click
        Try
            DGW.Enabled = False
            Me.tsMain.Enabled = False
            Cursor = Cursors.WaitCursor
            ' Estrae l'elemento selezionato dalla Griglia
            If DGW.SelectedRows.Count = 0 Then
                Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Error)
            Else
                ' Carica l'elemento corrente
                Dim Id As Long = DGW.SelectedRows(0).Cells(0).Value
                ' Cells(2) is the hidden EntityName column. It decides whether the row belongs to
                ' the address book or to a loaded library, so the designer's column order must
                ' stay as it is.
                Dim EntityName As String = DGW.SelectedRows(0).Cells(2).Value
                ' Se è un contatto nella rubrica
                If EntityName = Rules.Setting.EntityName Then
                    Dim frm As New frmAddressBook_Single(Id)
                    ' Salva la posizione corrente della riga
                    Dim RowIndex = DGW.SelectedRows(0).Index
                    ' Visualizza la ricerca
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Aggiorna
                        Grid_Fill(RowIndex)
                    End If
                    frm = Nothing
                Else
                    ' Se non esiste il nome dell'entità significa che non è stata caricata una relativa libreria
                    ' per la modifica, quindi si usa la libreria di base per modificare il riferimento anagrafico
                    For Each library In SubLibrary.LoadedLibrarys
                        ' A new instance is created for each library until one claims the entity
                        ' name. If none matches, nothing is modified and no message is shown.
                        Dim people = CType(library.CreateInstance, Common.IPeople)
                        If people.GetEntityName = EntityName Then
                            ' Se la libreria gestisce l'evento Modify, lo esegue
                            people.EntityModify(EntityName, 0, Id)
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW.Enabled = True
            Me.tsMain.Enabled = True
        End Try
    End Sub
    ' Elimina
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteContext.Click, btnDelete.Click
        Try
            DGW.Enabled = False
            Me.tsMain.Enabled = False
            Cursor = Cursors.WaitCursor
            If DGW.SelectedRows.Count = 0 Then
                Dialog.Show("Nessuna riga selezionata", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Dialog.Icon.Error)
            Else
                ' Nothing is read or deleted until the user confirms.
                If Dialog.Show("Sei sicuro?", "Eliminazione...", MessageBoxButtons.YesNo, Dialog.Icon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Carica l'elemento corrente
                    Dim Id As Long = DGW.SelectedRows(0).Cells(0).Value
                    Dim EntityName As String = DGW.SelectedRows(0).Cells(2).Value
                    Cursor = Cursors.WaitCursor
                    ' Se è un contatto nella rubrica
                    If EntityName = Rules.Setting.EntityName Then
                        ' Address book contacts are deleted directly. Rows from other modules are
                        ' only moved to the trash by their own library, and only then is the trash
                        ' view refreshed.
                        Rules.Common.AddressBook.Delete(CInt(Id), Nothing)
                    Else
                        For Each library In SubLibrary.LoadedLibrarys
                            Dim people = CType(library.CreateInstance, Common.IPeople)
                            If people.GetEntityName = EntityName Then
                                ' Se la libreria gestisce l'evento Trash, lo esegue
                                people.EntityTrash(EntityName, 0, Id)
                                Exit For
                            End If
                        Next
                        ' Aggiorna la treeview cestino
                        If Not IsNothing(Me.MdiParent) Then
                            ' This is a late-bound call, so the MDI parent must expose a public
                            ' Trash method. Otherwise the exception is reported by the Catch after
                            ' the item has already been trashed.
                            Call CObj(Me.MdiParent).Trash()
                        End If
                    End If
                    ' Aggiorna la tabella 
                    Grid_Fill()
                End If
            End If
        Catch ex As Exception
            Dialog.Show(ex)
        Finally
            Me.Cursor = Cursors.Default
            DGW.Enabled = True
            Me.tsMain.Enabled = True
        End Try
    End Sub
    ' Aggiorna griglia avvia il filtro
    Private Sub btnList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnList.Click
        Requery()
    End Sub
    '-----------------------------------------------------------------------------------------
    '   Key
    '-----------------------------------------------------------------------------------------
    Private Sub DGW_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGW.KeyDown
        Select Case e.KeyCode
            Case Keys.Space
                ' When this form is shown with ShowDialog, setting DialogResult closes it. The
                ' caller can then read Id, NameComplete and AddressComplete from the selected row.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Else
                ' Niente
        End Select
    End Sub
    '---------------------------------------------------------------------------------------------------
    '   MouseDoubleClick - Allo scrollbar per andare in modifica
    '---------------------------------------------------------------------------------------------------
    ' true - Per andare direttamente in visualizzazione della pratica cliccando l'elemento corrente
    ' false - Per selezionare col doppio click la riga corrente
    Private m_frmSearch As frmAddressBook_SearchFilter
    ' Quando true al doppio click dello scroll bar si va in modifica sull'elemento nella griglia
    Public DoubleClickModify As Boolean = True

    Private Sub DGW_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGW.MouseDoubleClick
        ' With DoubleClickModify set to False, a double click selects the row and closes the form
        ' instead of opening the editor.
        If DoubleClickModify Then
            If btnModify.Enabled Then
                btnModify_Click(btnModify, EventArgs.Empty)
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
#End Region

End Class
End Namespace
