' Shows one address-book entry for editing or creates a new one. The constructor keeps the id; a
' positive id puts the form in edit mode and loads the record into the controls through Fill,
' otherwise the form starts empty for insertion. Saving copies every control into a new one-row
' AddressBookDataTable and passes it to Modify or AddNew, using the same id test. Pressing Escape
' offers to save, close or stay.
Imports PeopleLibrary.Rules.Common.AddressBook

Namespace Forms.AddressBook
Public Class frmAddressBook_Single

    ''' <summary>
    ''' Record key set once in the constructor: above zero means edit mode, zero or below means
    ''' insert.
    ''' </summary>
    Private m_Id As Long

    Public Sub New(ByVal id As Long)
        MyBase.New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        m_Id = id
        ' Fill must come after InitializeComponent, because it writes into the controls created
        ' there.
        If m_Id > 0 Then
            Me.Text = "Modifica nominativo rubrica..."
            Fill()
        Else
            Me.Text = "Inserimento nuovo nominativo rubrica..."
        End If
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Select Case xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Salvare le modifiche?", "Uscita...", MessageBoxButtons.YesNoCancel, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question)
                ' Yes reuses the save handler, so its own confirmation question still appears;
                ' Cancel leaves the form open.
                Case DialogResult.Yes : btnSave_Click(btnSave, EventArgs.Empty)
                Case DialogResult.No : Me.Close()
            End Select
        End If
    End Sub
    Private Sub Fill()
        Try
            Cursor = Cursors.WaitCursor
            ' Only the first returned row is used; if none comes back, the index fails and the
            ' Catch shows the error, leaving the fields empty.
            With PeopleLibrary.Rules.Common.AddressBook.GetSingle(m_Id, Nothing)(0)
                txtNameComplete.Text = .NameComplete
                txtAddressComplete.Text = .AddressComplete
                txtOccupation.Text = .Occupation
                txtFirm.Text = .Firm
                chkPrivate.Checked = ._Private
                txtNote.Text = .Notes
                txtPhoneHome.Text = .PhoneHome
                txtPhoneMobile.Text = .PhoneMobile
                txtPhoneOffice.Text = .PhoneOffice
                txtPhoneFax.Text = .PhoneFax
                txtEmail.Text = .Email
                txtWEB.Text = .Web
            End With
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Sei sicuro?", MyBase.Text, MessageBoxButtons.YesNo, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Question) = DialogResult.Yes Then
                Cursor = Cursors.WaitCursor
                Dim data As New PeopleLibrary.Data.Common.AddressBookDataTable
                Dim row As PeopleLibrary.Data.Common.AddressBookRow = CType(data.NewRow, PeopleLibrary.Data.Common.AddressBookRow)
                ' In insert mode the id passed on is the constructor's value, such as 0.
                row.Id = m_Id
                row.AddressComplete = txtAddressComplete.Text
                row.Email = txtEmail.Text
                row.Firm = txtFirm.Text
                row.NameComplete = txtNameComplete.Text
                row.Notes = txtNote.Text
                row.Occupation = txtOccupation.Text
                row.PhoneFax = txtPhoneFax.Text
                row.PhoneHome = txtPhoneHome.Text
                row.PhoneMobile = txtPhoneMobile.Text
                row.PhoneOffice = txtPhoneOffice.Text
                row.Web = txtWEB.Text
                row._Private = chkPrivate.Checked
                data.Rows.Add(row)
                If m_Id > 0 Then
                    Modify(data, Nothing)
                Else
                    AddNew(data, Nothing)
                End If
                ' Reached only if Modify or AddNew doesn't throw; otherwise the form stays open
                ' with the text entered.
                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Dispose()
            End If
        Catch ex As Exception
            xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
End Namespace
