' Stand-in for xPlanToolkit, the host maker's UI toolkit (not to be had): its input controls, message
' dialog and table and combo helpers, with only the members this project calls.
Imports System.ComponentModel

Namespace xPlanToolkit.Windows.Form

    ''' <summary>
    ''' The toolkit's controls take BackColor_OnEnter while they have the focus and BackColor_OnLeave
    ''' after it.
    ''' </summary>
    Public Class TextBox
        Inherits System.Windows.Forms.TextBox
        Public Property BackColor_OnEnter As System.Drawing.Color
        Public Property BackColor_OnLeave As System.Drawing.Color
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = BackColor_OnEnter
            MyBase.OnEnter(e)
        End Sub
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = BackColor_OnLeave
            MyBase.OnLeave(e)
        End Sub
    End Class

    Public Class EmailBox
        Inherits TextBox
    End Class

    Public Class UrlBox
        Inherits TextBox
    End Class

    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox
        Public Property BackColor_OnEnter As System.Drawing.Color
        Public Property BackColor_OnLeave As System.Drawing.Color
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = BackColor_OnEnter
            MyBase.OnEnter(e)
        End Sub
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = BackColor_OnLeave
            MyBase.OnLeave(e)
        End Sub
    End Class

    Public Class MaskedTextBox
        Inherits System.Windows.Forms.MaskedTextBox
        Public Property BackColor_OnEnter As System.Drawing.Color
        Public Property BackColor_OnLeave As System.Drawing.Color
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = BackColor_OnEnter
            MyBase.OnEnter(e)
        End Sub
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = BackColor_OnLeave
            MyBase.OnLeave(e)
        End Sub
    End Class

    Public Class DateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
        Public Property BackColor_OnEnter As System.Drawing.Color
        Public Property BackColor_OnLeave As System.Drawing.Color
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = BackColor_OnEnter
            MyBase.OnEnter(e)
        End Sub
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = BackColor_OnLeave
            MyBase.OnLeave(e)
        End Sub
    End Class

End Namespace

Namespace xPlanToolkit.Windows.Form.MessageBox

    ''' <summary>
    ''' The toolkit's message box, shown through Windows Forms' MessageBox.
    ''' </summary>
    Public Class Dialog

        Public Enum Icon
            [Error] = MessageBoxIcon.Error
            Question = MessageBoxIcon.Question
            Warning = MessageBoxIcon.Warning
        End Enum

        Public Shared Function Show(ByVal ex As Exception) As DialogResult
            Return Show(ex.Message, "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, Icon.Error)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As Icon) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, CType(icon, MessageBoxIcon))
        End Function

    End Class

End Namespace

Namespace xPlanToolkit.Windows.ControlUtility

    Public Class DataTable

        ''' <summary>
        ''' Copies the values of the table's columns from one row to another.
        ''' </summary>
        Public Shared Sub CopyRow(ByVal source As System.Data.DataRow, ByVal target As System.Data.DataRow, ByVal table As System.Data.DataTable)
            For Each column As System.Data.DataColumn In table.Columns
                target(column.ColumnName) = source(column.ColumnName)
            Next
        End Sub

    End Class

    Public Class ComboBox

        ''' <summary>
        ''' Selects the item whose value, as text, is the one given.
        ''' </summary>
        Public Shared Sub FindByValue(ByVal combo As System.Windows.Forms.ComboBox, ByVal value As Object)
            For i As Integer = 0 To combo.Items.Count - 1
                If CStr(TypeDescriptor.GetProperties(combo.Items(i))(combo.ValueMember).GetValue(combo.Items(i))) = CStr(value) Then
                    combo.SelectedIndex = i
                    Return
                End If
            Next
        End Sub

        ''' <summary>
        ''' Selects the item shown with the text given.
        ''' </summary>
        Public Shared Sub FindByText(ByVal combo As System.Windows.Forms.ComboBox, ByVal text As String)
            combo.SelectedIndex = combo.FindStringExact(text)
        End Sub

    End Class

End Namespace

Namespace xPlanToolkit.Common.DataTable

    Public Class Utility

        ''' <summary>
        ''' Puts an empty row, with id -1, at the top of the table.
        ''' </summary>
        Public Shared Sub InsertRowEmpty(ByVal table As System.Data.DataTable, ByVal idColumn As String, ByVal textColumn As String)
            Dim row As System.Data.DataRow = table.NewRow()
            row(idColumn) = -1
            row(textColumn) = String.Empty
            table.Rows.InsertAt(row, 0)
        End Sub

    End Class

End Namespace

Namespace xPlanToolkit.Drawing.Image

    Public Class Dialog

        Public Shared Function BitmapToBytes(ByVal bitmap As System.Drawing.Bitmap, ByVal format As System.Drawing.Imaging.ImageFormat) As Byte()
            Using stream As New IO.MemoryStream
                bitmap.Save(stream, format)
                Return stream.ToArray()
            End Using
        End Function

    End Class

End Namespace
