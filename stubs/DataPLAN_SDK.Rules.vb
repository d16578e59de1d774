' Stand-in for the host SDK's DataPLAN_SDK.Rules (the host program is its maker's and not to be had):
' the sub-library loader, the signed-in user's permissions and the archive settings the host sets.
Imports System.IO
Imports System.Reflection

Namespace DataPLAN_SDK.Rules

    ''' <summary>
    ''' Loads every public class of the folder's .dll files that implements the interface so named.
    ''' </summary>
    Public Class Library

        Public LoadedLibrarys As New List(Of Common.LibraryInfo)

        Public Sub New(ByVal folder As String, ByVal interfaceFullName As String)
            folder = folder.Replace("\"c, Path.DirectorySeparatorChar)
            If Not Directory.Exists(folder) Then Return
            For Each file As String In Directory.GetFiles(folder, "*.dll")
                For Each t As Type In Assembly.LoadFrom(file).GetExportedTypes()
                    If t.IsClass AndAlso Not t.IsAbstract AndAlso t.GetInterface(interfaceFullName) IsNot Nothing Then
                        LoadedLibrarys.Add(New Common.LibraryInfo(t))
                    End If
                Next
            Next
        End Sub

    End Class

End Namespace

Namespace DataPLAN_SDK.Rules.Security

    ''' <summary>
    ''' The host's sign-in is not rebuilt: the user holds every permission until the host or a test
    ''' takes one away with SetPermission.
    ''' </summary>
    Public Module Common

        Public Enum PermitionType
            Read
            Write
            Modify
            Access
            Add
        End Enum

        Private m_Denied As New HashSet(Of String)

        Public Sub SetPermission(ByVal entity As String, ByVal type As PermitionType, ByVal granted As Boolean)
            If granted Then m_Denied.Remove(entity & "\" & type) Else m_Denied.Add(entity & "\" & type)
        End Sub

        Public Function CheckPermission(ByVal entity As String, ByVal type As PermitionType) As Boolean
            Return Not m_Denied.Contains(entity & "\" & type)
        End Function

        Public Sub HavePermission(ByVal entity As String, ByVal type As PermitionType)
            If Not CheckPermission(entity, type) Then
                Throw New System.Security.SecurityException("Permesso negato: " & entity & " (" & type.ToString & ")")
            End If
        End Sub

    End Module

End Namespace

Namespace DataPLAN_SDK.Rules.Setting

    ''' <summary>
    ''' Where the archives lie; the host sets both.
    ''' </summary>
    Public Module SettingArchive
        Public ServerPath As String = String.Empty
        Public SettingCommonFolder As String = String.Empty
    End Module

End Namespace
