' Stand-in for the host SDK's DataPLAN_SDK.Rules.DataAccess (the host program is its maker's and not to be had).
' The Access archive needs Jet, a Windows DLL: here the archive is a SQLite file at the same path, opened
' through Mono.Data.Sqlite, and the Jet SQL that the plug-in sends runs with Jet's meaning: & joins
' strings, #date# is a date read month first, and Date, Day, Month, Year, UCASE and LEFT are Jet's.
' Dates are stored as Julian day numbers, so date arithmetic in days works as in Jet.
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Text
Imports Mono.Data.Sqlite

Namespace DataPLAN_SDK.Rules

    Public Module DataAccess

        ''' <summary>
        ''' An open archive with its transaction begun.
        ''' </summary>
        Public Class CommandConnection

            Public Connection As DbConnection
            Public Transaction As DbTransaction

            ''' <summary>
            ''' A missing archive is created from the schema file of the same name (.sql) that lies
            ''' beside the library that opens it.
            ''' </summary>
            <MethodImpl(MethodImplOptions.NoInlining)>
            Public Sub New(ByVal connectionString As String)
                Dim file As String = Nothing
                For Each part As String In connectionString.Split(";"c)
                    Dim pair() As String = part.Split("="c)
                    If pair(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then file = pair(1).Trim.Replace("\"c, Path.DirectorySeparatorChar)
                Next
                Dim schema As String = Nothing
                If Not IO.File.Exists(file) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(file))
                    schema = IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetCallingAssembly.Location), Path.GetFileNameWithoutExtension(file) & ".sql"))
                End If
                RegisterFunctions()
                Connection = New SqliteConnection("Data Source=" & file & ";DateTimeFormat=JulianDay")
                Connection.Open()
                If schema IsNot Nothing Then Execute(schema, Nothing, Me)
                Transaction = Connection.BeginTransaction()
            End Sub

        End Class

        Public Function cmdSelect(Of T As System.Data.DataTable)(ByVal table As T, ByVal sql As String, ByVal connection As CommandConnection) As T
            Dim result As T = Activator.CreateInstance(table.GetType())
            Using command As DbCommand = CreateCommand(sql, connection), reader As DbDataReader = command.ExecuteReader()
                Do While reader.Read()
                    Dim row As System.Data.DataRow = result.NewRow()
                    For i As Integer = 0 To reader.FieldCount - 1
                        If result.Columns.Contains(reader.GetName(i)) Then row(reader.GetName(i)) = reader.GetValue(i)
                    Next
                    result.Rows.Add(row)
                Loop
            End Using
            result.AcceptChanges()
            Return result
        End Function

        ''' <summary>
        ''' Inserts each row and returns the Id that the archive gave the last one; with KeepId the
        ''' row's own Id is stored.
        ''' </summary>
        Public Function cmdInsert(ByVal table As System.Data.DataTable, ByVal connection As CommandConnection, ByVal KeepId As Boolean) As Long
            Dim columns As List(Of String) = StoredColumns(table, connection)
            If Not KeepId Then columns.Remove("Id")
            Dim newId As Long
            For Each row As System.Data.DataRow In table.Rows
                Execute("INSERT INTO [" & table.TableName & "] ([" & String.Join("], [", columns) & "]) VALUES (@" & String.Join(", @", columns) & ")", row, connection)
                newId = Execute("SELECT last_insert_rowid()", Nothing, connection)
            Next
            Return newId
        End Function

        ''' <summary>
        ''' Writes each row over the stored row with the same Id.
        ''' </summary>
        Public Sub cmdModify(ByVal table As System.Data.DataTable, ByVal connection As CommandConnection)
            Dim columns As List(Of String) = StoredColumns(table, connection)
            Dim assignments As New List(Of String)
            For Each column As String In columns
                assignments.Add("[" & column & "] = @" & column)
            Next
            For Each row As System.Data.DataRow In table.Rows
                Execute("UPDATE [" & table.TableName & "] SET " & String.Join(", ", assignments) & " WHERE Id = @Id", row, connection)
            Next
        End Sub

        Public Sub cmdDelete(ByVal tableName As String, ByVal condition As String, ByVal connection As CommandConnection)
            Execute("DELETE FROM " & tableName & " " & condition, Nothing, connection)
        End Sub

        ''' <summary>
        ''' A date as a Jet literal.
        ''' </summary>
        Public Function QueryFormat(ByVal value As Date) As String
            Return value.ToString("\#MM\/dd\/yyyy HH:mm:ss\#", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' The archive table's columns that the DataTable holds too.
        ''' </summary>
        Private Function StoredColumns(ByVal table As System.Data.DataTable, ByVal connection As CommandConnection) As List(Of String)
            Dim columns As New List(Of String)
            Using command As DbCommand = CreateCommand("SELECT * FROM [" & table.TableName & "] WHERE 0", connection), reader As DbDataReader = command.ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    If table.Columns.Contains(reader.GetName(i)) Then columns.Add(reader.GetName(i))
                Next
            End Using
            Return columns
        End Function

        ''' <summary>
        ''' Runs the SQL with the row's values as its @Column parameters; returns the first value.
        ''' </summary>
        Private Function Execute(ByVal sql As String, ByVal row As System.Data.DataRow, ByVal connection As CommandConnection) As Object
            Using command As DbCommand = CreateCommand(sql, connection)
                If row IsNot Nothing Then
                    For Each column As System.Data.DataColumn In row.Table.Columns
                        command.Parameters.Add(New SqliteParameter("@" & column.ColumnName, row(column)))
                    Next
                End If
                Return command.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' Turns Jet SQL into SQLite's: outside quoted text, &amp; becomes ||, LEFT( becomes [LEFT]( and a
        ''' #date# literal becomes a parameter holding that date.
        ''' </summary>
        Private Function CreateCommand(ByVal sql As String, ByVal connection As CommandConnection) As DbCommand
            Dim command As DbCommand = connection.Connection.CreateCommand()
            command.Transaction = connection.Transaction
            Dim text As New StringBuilder
            Dim i As Integer = 0
            Do While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c Then
                    Dim close As Integer = sql.IndexOf("'"c, i + 1)
                    Do While close + 1 < sql.Length AndAlso sql(close + 1) = "'"c
                        close = sql.IndexOf("'"c, close + 2)
                    Loop
                    text.Append(sql, i, close - i + 1)
                    i = close
                ElseIf c = "&"c Then
                    text.Append("||")
                ElseIf String.Compare(sql, i, "LEFT(", 0, 5, True) = 0 AndAlso (i = 0 OrElse Not Char.IsLetterOrDigit(sql(i - 1))) Then
                    ' LEFT is a keyword of SQLite's: Jet's function is called by its quoted name.
                    text.Append("[LEFT]")
                    i += 3
                ElseIf c = "#"c Then
                    Dim close As Integer = sql.IndexOf("#"c, i + 1)
                    Dim name As String = "@d" & command.Parameters.Count
                    command.Parameters.Add(New SqliteParameter(name, Date.Parse(sql.Substring(i + 1, close - i - 1), CultureInfo.InvariantCulture)))
                    text.Append(name)
                    i = close
                Else
                    text.Append(c)
                End If
                i += 1
            Loop
            command.CommandText = text.ToString()
            Return command
        End Function

#Region " Jet's functions "

        Private m_Registered As Boolean

        ''' <summary>
        ''' The Julian day number of day zero of OLE Automation dates (30 December 1899).
        ''' </summary>
        Private Const JulianOfOADateZero As Double = 2415018.5

        Private Sub RegisterFunctions()
            If m_Registered Then Return
            For Each f As Type In {GetType(JetDate), GetType(JetDay), GetType(JetMonth), GetType(JetYear), GetType(JetUCase), GetType(JetLeft)}
                SqliteFunction.RegisterFunction(f)
            Next
            m_Registered = True
        End Sub

        Private Function FromJulian(ByVal value As Object) As Date
            Return Date.FromOADate(CDbl(value) - JulianOfOADateZero)
        End Function

        <SqliteFunction(Name:="Date", Arguments:=0, FuncType:=FunctionType.Scalar)>
        Private Class JetDate
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return Today.ToOADate() + JulianOfOADateZero
            End Function
        End Class

        <SqliteFunction(Name:="Day", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class JetDay
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return FromJulian(args(0)).Day
            End Function
        End Class

        <SqliteFunction(Name:="Month", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class JetMonth
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return FromJulian(args(0)).Month
            End Function
        End Class

        <SqliteFunction(Name:="Year", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class JetYear
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return FromJulian(args(0)).Year
            End Function
        End Class

        <SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class JetUCase
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return UCase(args(0))
            End Function
        End Class

        <SqliteFunction(Name:="LEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Private Class JetLeft
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return Left(args(0), CInt(args(1)))
            End Function
        End Class

#End Region

    End Module

End Namespace
