Imports DataPLAN_SDK

Namespace Common
''' <summary>
''' Menu node shared with the host. Text and Nodes forward to the base TreeNode, and all entity and
''' licence members forward to LibraryMng.
''' </summary>
Public Class TreeNode
    Inherits System.Windows.Forms.TreeNode
    Implements DataPLAN_SDK.Common.ITreeNode

#Region " Costruttori "

    ''' <summary>
    ''' Left empty because every value is set through properties after construction.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

    'Membri privati
    Private m_value As String
    Private m_image As System.Drawing.Image
    Private m_isLibrary As Boolean

    ''' <summary>
    ''' Must be assigned before any click, entity or licence member is used, since each one
    ''' dereferences it.
    ''' </summary>
    Public LibraryMng As IPeople

    ''' <summary>
    ''' Funzione Attivata dal click su un menu item
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Invoke_Click() As System.Windows.Forms.Form

        ' Passes the stored Value, which LibraryManager.MenuItemClick compares against its Case
        ' strings.
        Return Me.LibraryMng.MenuItemClick(m_value)

    End Function

#Region " Propreties "

    ''' <summary>
    ''' Consente di modificare la proprieta' Value
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Value() As String Implements DataPLAN_SDK.Common.ITreeNode.Value
        Get
            Return Me.m_value
        End Get
        Set(ByVal value As String)
            Me.m_value = value
        End Set
    End Property

    ''' <summary>
    ''' Consente di modificare la proprieta' Text
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property Text() As String Implements DataPLAN_SDK.Common.ITreeNode.Text
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            ' Forwarding to MyBase keeps the label the tree displays the same as the interface
            ' value.
            MyBase.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Consente di modificare la proprieta' Image
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property Image() As System.Drawing.Image Implements DataPLAN_SDK.Common.ITreeNode.Image
        Get
            Return Me.m_image
        End Get
        Set(ByVal value As System.Drawing.Image)
            ' Held in this class only. Nothing here passes it to the base node's image settings.
            Me.m_image = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Ritorna il nome della liberia
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EntityName() As String Implements DataPLAN_SDK.Common.ITreeNode.EntityName

        Return LibraryMng.GetEntityName

    End Function

    ''' <summary>
    ''' Ritorna la descrizione della libreria
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EntityDescription() As String Implements DataPLAN_SDK.Common.ITreeNode.EntityDescription

        Return LibraryMng.GetEntityDescription

    End Function

    ''' <summary>
    ''' Restituisce il numero di serie della licenza
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property LicenseGetNumber() As String Implements DataPLAN_SDK.Common.ITreeNode.LicenseGetNumber

        Get
            Return LibraryMng.LicenseGetNumber
        End Get

    End Property

    ''' <summary>
    ''' Verifica la presenza di una licenza non scaduta
    ''' </summary>
    ''' <param name="ShowForm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property LicenseCheck(ByVal ShowForm As Boolean) As Boolean Implements DataPLAN_SDK.Common.ITreeNode.LicenseCheck

        Get
            Return LibraryMng.LicenseCheck(ShowForm)
        End Get

    End Property

    ''' <summary>
    ''' Modifica o inserisce la licenza
    ''' </summary>
    ''' <param name="license"></param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property LicenseSetValue(ByVal license As String) As Boolean Implements DataPLAN_SDK.Common.ITreeNode.LicenseSetValue

        Get
            ' Reading this property stores the licence in the registry when it is valid, so the
            ' getter has a side effect.
            Return LibraryMng.LicenseSetValue(license)
        End Get

    End Property

    ''' <summary>
    ''' Indica se il Treenode è una libreria o una voce di menu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property IsLibrary() As Boolean Implements DataPLAN_SDK.Common.ITreeNode.IsLibrary
        Get
            Return m_isLibrary
        End Get
        Set(ByVal value As Boolean)
            m_isLibrary = value
        End Set
    End Property

    ''' <summary>
    ''' Non utilizzata per le librerie base....
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Property IsWithChild() As Boolean Implements DataPLAN_SDK.Common.ITreeNode.IsWithChild
        Get
            ' Always reports False and discards any assigned value.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Restituisce i nodi figli
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows ReadOnly Property Nodes() As System.Windows.Forms.TreeNodeCollection Implements DataPLAN_SDK.Common.ITreeNode.Nodes
        Get
            ' Returns the base collection, so children added through either view end up in the
            ' same list.
            Return MyBase.Nodes
        End Get
    End Property

End Class
End Namespace
