Imports System.IO
Imports System.Reflection
Imports DataPLAN_SDK.Rules.Security

''' <summary>
''' Each test starts as the host starts the plug-in: a fresh archive folder, every permission held,
''' and a new LibraryManager, which loads the sub-library in Library\PeopleLibrary.
''' </summary>
Public MustInherit Class HostTest
    Implements IDisposable

    Protected Library As PeopleLibrary.Common.LibraryManager
    Protected SubLibraryCalls As New List(Of String)
    Private m_Folder As String = Path.Combine(Path.GetTempPath(), "PeopleLibraryTest" & Guid.NewGuid.ToString("N"))

    Protected Sub New()
        DataPLAN_SDK.Rules.Setting.SettingArchive.ServerPath = m_Folder
        DataPLAN_SDK.Rules.Setting.SettingArchive.SettingCommonFolder = "\Archivio"
        AppDomain.CurrentDomain.SetData("SubLibraryCalls", SubLibraryCalls)
        Library = New PeopleLibrary.Common.LibraryManager
    End Sub

    Protected Shared Sub Deny(ByVal type As PermitionType)
        SetPermission("PeopleLibrary", type, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each type As PermitionType In [Enum].GetValues(GetType(PermitionType))
            SetPermission("PeopleLibrary", type, True)
        Next
        For Each f As Form In Dialogs.Concat(Application.OpenForms.Cast(Of Form)).ToList()
            f.Dispose()
        Next
        Dialogs.Clear()
        ' Forms that were never shown are finalized now, while the display is there.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If Directory.Exists(m_Folder) Then Directory.Delete(m_Folder, True)
    End Sub

End Class

''' <summary>
''' Drives the forms as a user does: keys, mouse events, and answers to the modal dialogs that open.
''' </summary>
Public Module UI

    ''' <summary>
    ''' The dialogs that opened, disposed after each test.
    ''' </summary>
    Public Dialogs As New List(Of Form)

    ''' <summary>
    ''' Runs action; each modal form that opens meanwhile gets the next answer, in order. A modal
    ''' form with no answer left is cancelled, and the test fails.
    ''' </summary>
    Public Sub WithAnswers(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(answers)
        Dim seen As New HashSet(Of Form)
        Dim unexpected As Integer = 0
        Dim failure As Exception = Nothing
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       If clock.Elapsed.TotalSeconds > 20 Then
                                           ' A dialog left open: close them all, and the test fails.
                                           failure = If(failure, New TimeoutException("A dialog was left open"))
                                           For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal).ToList()
                                               f.DialogResult = DialogResult.Cancel
                                           Next
                                           ' Under Mono the modal loop of a disposed dialog never ends: leave it.
                                           If seen.Any(Function(f) f.IsDisposed) Then Throw failure
                                       End If
                                       Dim modal As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f))
                                       If modal Is Nothing Then Return
                                       seen.Add(modal)
                                       Dialogs.Add(modal)
                                       Dim reply As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Cancel
                                       If queue.Count > 0 Then reply = queue.Dequeue() Else unexpected += 1
                                       ' Answered from the message loop, so that the timer goes on ticking
                                       ' for the dialogs that the answer opens.
                                       modal.BeginInvoke(Sub()
                                                             Try
                                                                 reply(modal)
                                                             Catch ex As Exception
                                                                 failure = If(failure, ex)
                                                                 modal.DialogResult = DialogResult.Cancel
                                                             End Try
                                                         End Sub)
                                   End Sub
            timer.Start()
            action()
        End Using
        If failure IsNot Nothing Then Throw New Exception("A dialog's answer failed", failure)
        Assert.Empty(queue)
        Assert.Equal(0, unexpected)
    End Sub

    ''' <summary>
    ''' Checks a message box's text and closes it with result.
    ''' </summary>
    Public Function Message(ByVal text As String, ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f)
                   Assert.Equal(text, f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                   f.DialogResult = result
               End Sub
    End Function

    ''' <summary>
    ''' Shows an edit form modal, types text into one of its boxes, then leaves it with Escape and
    ''' "No" to saving; gives what ShowDialog returned.
    ''' </summary>
    Public Function EscapedWithoutSaving(ByVal card As Form, ByVal box As TextBox, ByVal text As String) As DialogResult
        Dim result As DialogResult = DialogResult.None
        WithAnswers(Sub() result = card.ShowDialog(),
                    Sub(f)
                        box.Text = text
                        Press(f, Keys.Escape)
                    End Sub,
                    Message("Salvare le modifiche?", DialogResult.No))
        Return result
    End Function

    ''' <summary>
    ''' Checks that the form's New, Modify and Delete items are off, and that F3, F2 and Delete,
    ''' which go through them, open nothing.
    ''' </summary>
    Public Sub AssertEditingOff(ByVal frm As Form, ByVal ParamArray items() As ToolStripItem)
        Assert.All(items, Sub(b) Assert.False(b.Enabled))
        WithAnswers(Sub()
                        Press(frm, Keys.F3)
                        Press(frm, Keys.F2)
                        Press(frm, Keys.Delete)
                    End Sub)
    End Sub

    Public Sub Raise(ByVal control As Control, ByVal handler As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {args})
        Application.DoEvents()
    End Sub

    Public Sub Press(ByVal control As Control, ByVal key As Keys)
        Raise(control, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Public Sub SelectRow(ByVal grid As DataGridView, ByVal index As Integer)
        grid.ClearSelection()
        grid.Rows(index).Selected = True
    End Sub

    ''' <summary>
    ''' Shows the form; a dialog that opens meanwhile (an error) fails the test.
    ''' </summary>
    Public Function Shown(Of T As Form)(ByVal frm As T) As T
        WithAnswers(Sub()
                        frm.Show()
                        Application.DoEvents()
                    End Sub)
        Return frm
    End Function

End Module
