Namespace Forms.AddressBook
Public Class frmAddressBook_SearchFilter

    ' Mostra i valori del filtro corrente
    Public Sub New(ByVal filter As Rules.Common.AddressBook.SearchFilter)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        txtName.Text = filter.Name
        txtAddress.Text = filter.Address
        txtEmail.Text = filter.Email
        txtWeb.Text = filter.Web
        txtPhone.Text = filter.Phone
        txtLetter.Text = filter.Letter

    End Sub

    ' Restituisce il filtro con i valori inseriti
    Public ReadOnly Property Filter() As Rules.Common.AddressBook.SearchFilter
        Get
            Filter.Name = txtName.Text
            Filter.Address = txtAddress.Text
            Filter.Email = txtEmail.Text
            Filter.Web = txtWeb.Text
            Filter.Phone = txtPhone.Text
            Filter.Letter = txtLetter.Text
        End Get
    End Property

End Class
End Namespace
