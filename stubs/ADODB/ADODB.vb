' Stand-in for the ADODB library and the Jet engine behind it. Only the members the program calls
' are here; the data is kept in an SQLite file (Mono.Data.Sqlite) under the name the program opens,
' and the program's Jet SQL is taken as Jet takes it.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum SchemaEnum
        adSchemaTables = 20
    End Enum

    Public Enum SearchDirectionEnum
        adSearchBackward = -1
        adSearchForward = 1
    End Enum

    Public Enum DataTypeEnum
        adEmpty = 0
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Class Connection
        ''' <summary>
        ''' Provider is never read here, while ADO uses it to choose the OLE DB provider; only the
        ''' data source in ConnectionString is used.
        ''' </summary>
        Public Provider As String
        Public ConnectionString As String
        Friend Db As SqliteConnection
        Friend Transaction As SqliteTransaction
        Private TransDepth As Integer

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public Sub Open()
            Dim m As Match = Regex.Match(ConnectionString, "data source=([^;]*)", RegexOptions.IgnoreCase)
            Dim path As String = m.Groups(1).Value.Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not File.Exists(path) Then Throw New FileNotFoundException("Could not find file '" & path & "'.", path)
            Db = New SqliteConnection("Data Source=" & path)
            Db.Open()
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
            Db = Nothing
        End Sub

        ' A transaction begun inside another is a savepoint: its rollback undoes only its own work,
        ' and the outermost commit or rollback ends them all.
        Public Sub BeginTrans()
            If TransDepth = 0 Then Transaction = Db.BeginTransaction() Else Run("SAVEPOINT t" & TransDepth, New List(Of Parameter))
            TransDepth += 1
        End Sub

        Public Sub CommitTrans()
            EndTrans(True)
        End Sub

        Public Sub RollbackTrans()
            If TransDepth = 0 Then Throw New InvalidOperationException("No transaction is active.")
            EndTrans(False)
        End Sub

        ' Ends the innermost transaction: the outermost one commits or rolls back, an inner one is
        ' released, after being rolled back to its savepoint when it does not commit.
        Private Sub EndTrans(ByVal Commit As Boolean)
            TransDepth -= 1
            If TransDepth = 0 Then
                If Commit Then Transaction.Commit() Else Transaction.Rollback()
                Transaction = Nothing
            Else
                If Not Commit Then Run("ROLLBACK TO t" & TransDepth, New List(Of Parameter))
                Run("RELEASE t" & TransDepth, New List(Of Parameter))
            End If
        End Sub

        Public Function Execute(ByVal CommandText As String) As Recordset
            Return Run(CommandText, New List(Of Parameter))
        End Function

        ''' <summary>
        ''' Only TABLE_NAME and TABLE_TYPE are returned, for user tables only. ADO's adSchemaTables
        ''' also gives catalog, schema and description columns and lists system tables.
        ''' </summary>
        Public Function OpenSchema(ByVal Schema As SchemaEnum) As Recordset
            Return Run("SELECT name AS TABLE_NAME, 'TABLE' AS TABLE_TYPE FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite_%' ORDER BY name", New List(Of Parameter))
        End Function

        ' Runs one statement; a statement that returns columns comes back as an open Recordset.
        Friend Function Run(ByVal Sql As String, ByVal Params As List(Of Parameter)) As Recordset
            Dim sqliteSql As String = Translate(Sql)
            Dim rs As New Recordset
            If sqliteSql = "" Then Return rs
            Using cmd As SqliteCommand = Db.CreateCommand()
                cmd.CommandText = sqliteSql
                cmd.Transaction = Transaction
                For i As Integer = 0 To Params.Count - 1
                    cmd.Parameters.Add(New SqliteParameter("@p" & i, If(Params(i).Value, DBNull.Value)))
                Next
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    If reader.FieldCount > 0 Then rs.Load(reader)
                End Using
            End Using
            Return rs
        End Function

        ' Jet to SQLite: "..." is a text literal, ? a positional parameter, AUTOINCREMENT(a, b) an
        ' integer key, DELETE * FROM a delete, NOW() the local time; ALTER COLUMN changes only a
        ' width, which SQLite does not keep, so it is dropped.
        Friend Shared Function Translate(ByVal Sql As String) As String
            If Regex.IsMatch(Sql, "^\s*ALTER\s+TABLE\s+\S+\s+ALTER\s+COLUMN", RegexOptions.IgnoreCase) Then Return ""
            Dim sb As New StringBuilder
            Dim i As Integer = 0, param As Integer = 0
            While i < Sql.Length
                Dim c As Char = Sql(i)
                If c = "'"c OrElse c = """"c Then
                    Dim text As New StringBuilder
                    i += 1
                    While i < Sql.Length
                        If Sql(i) = c Then
                            If i + 1 < Sql.Length AndAlso Sql(i + 1) = c Then
                                text.Append(c)
                                i += 1
                            Else
                                Exit While
                            End If
                        Else
                            text.Append(Sql(i))
                        End If
                        i += 1
                    End While
                    sb.Append("'").Append(text.ToString().Replace("'", "''")).Append("'")
                ElseIf c = "?"c Then
                    sb.Append("@p").Append(param)
                    param += 1
                Else
                    sb.Append(c)
                End If
                i += 1
            End While
            Dim result As String = sb.ToString()
            result = Regex.Replace(result, "\bAUTOINCREMENT\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            result = Regex.Replace(result, "\bTEXT\s*\(\s*\d+\s*\)", "TEXT COLLATE NOCASE", RegexOptions.IgnoreCase)
            result = Regex.Replace(result, "^\s*DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
            result = Regex.Replace(result, "\bNOW\s*\(\s*\)", "strftime('%Y-%m-%d %H:%M:%S', 'now', 'localtime')", RegexOptions.IgnoreCase)
            Return result
        End Function
    End Class

    Public Class Parameter
        Public Name As String
        Public Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly List As New List(Of Parameter)

        Public Sub Append(ByVal Param As Parameter)
            List.Add(Param)
        End Sub
    End Class

    Public Class Command
        Public ActiveConnection As Connection
        Public CommandText As String
        Public ReadOnly Parameters As New Parameters

        ''' <summary>
        ''' Type, Direction and Size are dropped. ADO keeps them on the Parameter and passes the
        ''' type and size to the provider.
        ''' </summary>
        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adEmpty, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Value = Value}
        End Function

        Public Function Execute() As Recordset
            Return ActiveConnection.Run(CommandText, Parameters.List)
        End Function
    End Class

    Public Class Field
        Public ReadOnly Name As String
        Private ReadOnly Owner As Recordset
        Private ReadOnly Index As Integer

        Friend Sub New(ByVal Owner As Recordset, ByVal Index As Integer, ByVal Name As String)
            Me.Owner = Owner
            Me.Index = Index
            Me.Name = Name
        End Sub

        ''' <summary>
        ''' At EOF this throws the list's ArgumentOutOfRangeException, where ADO raises its own
        ''' BOF/EOF error.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return Owner.Rows(Owner.Position)(Index)
            End Get
        End Property
    End Class

    Public Class Fields
        Private ReadOnly List As New List(Of Field)

        Friend Sub Add(ByVal f As Field)
            List.Add(f)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ' A field is found by its position or by its name, ignoring case.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    For Each f As Field In List
                        If String.Equals(f.Name, Index, StringComparison.OrdinalIgnoreCase) Then Return f
                    Next
                    Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & Index)
                End If
                Return List(CInt(Index))
            End Get
        End Property
    End Class

    Public Class Recordset
        Friend Rows As New List(Of Object())
        Friend Position As Integer
        Private IsOpen As Boolean
        Private FieldList As New Fields

        Public ReadOnly Property Fields As Fields
            Get
                Return FieldList
            End Get
        End Property

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(IsOpen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Position >= Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Position < 0 OrElse Rows.Count = 0
            End Get
        End Property

        ' Source is SQL text or a Command whose connection and parameters are used.
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified)
            Dim result As Recordset
            If TypeOf Source Is Command Then
                result = CType(Source, Command).Execute()
            Else
                result = CType(ActiveConnection, Connection).Run(CStr(Source), New List(Of Parameter))
            End If
            Rows = result.Rows
            FieldList = New Fields
            For i As Integer = 0 To result.FieldList.Count - 1
                FieldList.Add(New Field(Me, i, result.FieldList(i).Name))
            Next
            Position = 0
            IsOpen = True
        End Sub

        Friend Sub Load(ByVal reader As SqliteDataReader)
            For i As Integer = 0 To reader.FieldCount - 1
                FieldList.Add(New Field(Me, i, reader.GetName(i)))
            Next
            While reader.Read()
                Dim row(reader.FieldCount - 1) As Object
                For i As Integer = 0 To reader.FieldCount - 1
                    row(i) = ToJet(reader.GetDataTypeName(i), reader.GetValue(i))
                Next
                Rows.Add(row)
            End While
            Position = 0
            IsOpen = True
        End Sub

        ' BIT comes back Boolean and DATE as Date, as Jet gives them.
        Private Shared Function ToJet(ByVal TypeName As String, ByVal Value As Object) As Object
            If Value Is Nothing OrElse TypeOf Value Is DBNull Then Return DBNull.Value
            Dim t As String = If(TypeName, "").ToUpperInvariant()
            If t.StartsWith("BIT") OrElse t.StartsWith("BOOL") Then Return Convert.ToInt64(Value) <> 0
            If (t.StartsWith("DATE") OrElse t.StartsWith("TIME")) AndAlso TypeOf Value Is String Then Return Date.Parse(Value, Globalization.CultureInfo.InvariantCulture)
            Return Value
        End Function

        ''' <summary>
        ''' Only the state changes, so rows and fields stay readable. ADO refuses any access to a
        ''' closed Recordset.
        ''' </summary>
        Public Sub Close()
            IsOpen = False
        End Sub

        ''' <summary>
        ''' Nothing stops a move past EOF, whereas ADO raises an error when MoveNext is called at
        ''' EOF.
        ''' </summary>
        Public Sub MoveNext()
            Position += 1
        End Sub

        ' Criteria of the form Column='value'; the cursor stays at EOF when no row matches.
        Public Sub Find(ByVal Criteria As String, Optional ByVal SkipRecords As Integer = 0, Optional ByVal SearchDirection As SearchDirectionEnum = SearchDirectionEnum.adSearchForward)
            ' SearchDirection is ignored, so the search always runs forward. ADO also searches
            ' backward and accepts operators such as <, > and LIKE.
            Dim m As Match = Regex.Match(Criteria, "^\s*\[?(\w+)\]?\s*=\s*'(.*)'\s*$")
            Dim column As Field = Fields(m.Groups(1).Value)
            Dim wanted As String = m.Groups(2).Value.Replace("''", "'")
            Position += SkipRecords
            While Not EOF AndAlso Not String.Equals(column.Value & "", wanted, StringComparison.OrdinalIgnoreCase)
                Position += 1
            End While
        End Sub
    End Class

End Namespace
