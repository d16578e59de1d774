' Example host: it stands in for the host program (DataPLAN), its maker's and not to be had, and does
' the host's part and no more: the archive's place, the plug-in's menu in a tree, a node's click shown
' as an MDI child, the licence, and the trash view that the plug-in refreshes through Trash().
Imports DataPLAN_SDK.Rules.Setting

Public Module Program

    Public Sub Main()
        Application.Run(New frmMain)
    End Sub

End Module

Public Class frmMain
    Inherits Form

    Private m_Library As PeopleLibrary.Common.LibraryManager
    Private WithEvents tvMenu As New TreeView With {.Dock = DockStyle.Fill}
    Private WithEvents mnuLicense As New ToolStripMenuItem("Licenza...")
    Private dgvTrash As New DataGridView With {.Dock = DockStyle.Bottom, .Height = 150, .ReadOnly = True, .AllowUserToAddRows = False}

    Public Sub New()
        ' L'archivio sta nella cartella Archivio accanto al programma
        SettingArchive.ServerPath = My.Application.Info.DirectoryPath
        SettingArchive.SettingCommonFolder = "\Archivio"
        m_Library = New PeopleLibrary.Common.LibraryManager

        Text = "Host di esempio"
        IsMdiContainer = True
        Size = New Drawing.Size(1000, 700)
        Dim pnlMenu As New Panel With {.Dock = DockStyle.Left, .Width = 250}
        pnlMenu.Controls.Add(tvMenu)
        pnlMenu.Controls.Add(dgvTrash)
        Controls.Add(pnlMenu)
        Dim msMain As New MenuStrip
        msMain.Items.Add(mnuLicense)
        Controls.Add(msMain)
        MainMenuStrip = msMain

        tvMenu.Nodes.AddRange(m_Library.GetMenuItemList.ToArray)
        tvMenu.ExpandAll()
        Trash()
    End Sub

    ''' <summary>
    ''' Called late-bound by the plug-in after it trashes an entity.
    ''' </summary>
    Public Sub Trash()
        dgvTrash.DataSource = m_Library.TrashGetList
    End Sub

    Private Sub tvMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvMenu.NodeMouseDoubleClick
        Dim frm As Form = CObj(e.Node).Invoke_Click()
        If frm IsNot Nothing Then
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    Private Sub mnuLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLicense.Click
        Dim code As String = InputBox("Licenza attuale: " & m_Library.LicenseGetNumber & vbCrLf & "Nuovo codice:", "Licenza")
        If code <> "" Then
            MsgBox(If(m_Library.LicenseSetValue(code), "Licenza accettata.", "Licenza rifiutata."), , "Licenza")
        End If
    End Sub

End Class
