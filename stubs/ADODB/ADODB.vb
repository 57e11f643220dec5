' Stand-in for Microsoft ActiveX Data Objects (ADODB) over the Jet OLE DB provider: the few members
' IdeasPad calls, kept on a SQLite file through Mono.Data.Sqlite. The program's Jet SQL is turned
' into SQLite SQL at run time, and errors reach the caller as COMException as ADO gives them.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Enum ConnectOptionEnum
    adConnectUnspecified = -1
End Enum

Public Enum CursorTypeEnum
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockReadOnly = 1
End Enum

Public Enum DataTypeEnum
    adVarWChar = 202
    adLongVarWChar = 203
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Class Connection
    Friend Db As SqliteConnection

    ''' <summary>
    ''' Opens the file named by Data Source in an ADO connection string; SQLite creates it when it
    ''' does not exist yet. The other keys (Provider, …) and the user, password and options are ignored.
    ''' </summary>
    Public Sub Open(ByVal ConnectionString As String, Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = ConnectOptionEnum.adConnectUnspecified)
        Dim lobjAdo As New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
        Db = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = CStr(lobjAdo("Data Source"))}.ToString)
        Try
            Db.Open()
        Catch ex As SqliteException
            Throw JetSql.ToComException(ex)
        End Try
    End Sub

    Public Sub Execute(ByVal CommandText As String)
        JetSql.Run(Me, CommandText, Nothing)
    End Sub

    Public Sub Close()
        Db.Close()
    End Sub
End Class

Public Class ConnectionClass
    Inherits Connection
End Class

Public Class Parameter
    Public Value As Object
End Class

Public Class Parameters
    Friend Items As New List(Of Parameter)

    Public Sub Append(ByVal Item As Parameter)
        Items.Add(Item)
    End Sub
End Class

''' <summary>Runs CommandText with its ? markers bound, in order, to the appended parameters.</summary>
Public Class Command
    Public ActiveConnection As Connection
    Public CommandText As String
    Public ReadOnly Parameters As New Parameters

    Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
        Return New Parameter With {.Value = Value}
    End Function

    Public Sub Execute()
        JetSql.Run(ActiveConnection, CommandText, Parameters.Items)
    End Sub
End Class

Public Class Field
    Public ReadOnly Value As Object

    Friend Sub New(ByVal lobjValue As Object)
        Value = lobjValue
    End Sub
End Class

Public Class Fields
    Private ReadOnly _recordset As Recordset

    Friend Sub New(ByVal rs As Recordset)
        _recordset = rs
    End Sub

    ''' <summary>The field of the current row by column name (any case) or by position.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            Dim i As Integer
            If TypeOf Index Is String Then
                i = _recordset.Names.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
            Else
                i = CInt(Index)
            End If
            If i < 0 OrElse i >= _recordset.Names.Count Then
                Throw New COMException("Item cannot be found in the collection corresponding to the requested name or ordinal.", -2146825023)
            End If
            Return New Field(_recordset.Rows(_recordset.Position)(i))
        End Get
    End Property
End Class

''' <summary>
''' A static, read-only recordset: Open reads every row at once, so no lock is held on the file
''' while the caller walks it. NULL values come back as DBNull.
''' </summary>
Public Class Recordset
    Friend Names As New List(Of String)
    Friend Rows As New List(Of Object())
    Friend Position As Integer

    Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, ByVal CursorType As Integer, ByVal LockType As Integer)
        Names.Clear()
        Rows.Clear()
        Position = 0
        Using cmd As SqliteCommand = JetSql.Prepare(ActiveConnection, Source, Nothing)
            Try
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To reader.FieldCount - 1
                        Names.Add(reader.GetName(i))
                    Next
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        reader.GetValues(row)
                        Rows.Add(row)
                    End While
                End Using
            Catch ex As SqliteException
                Throw JetSql.ToComException(ex)
            End Try
        End Using
    End Sub

    Public ReadOnly Property EOF() As Boolean
        Get
            Return Position >= Rows.Count
        End Get
    End Property

    Public ReadOnly Property Fields() As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    Public Sub MoveNext()
        Position += 1
    End Sub

    Public Sub Close()
        Rows.Clear()
    End Sub
End Class

Public Class RecordsetClass
    Inherits Recordset
End Class

''' <summary>Turns the program's Jet SQL into SQLite SQL and runs it.</summary>
Friend Module JetSql
    ''' <summary>Jet's "No value given for one or more required parameters": what a missing column gives.</summary>
    Private Const DB_E_PARAMNOTOPTIONAL As Integer = -2147217904
    Private Const DB_E_ERRORSINCOMMAND As Integer = -2147217900

    Friend Function ToComException(ByVal ex As SqliteException) As COMException
        Return New COMException(ex.Message, If(ex.Message.Contains("no such column"), DB_E_PARAMNOTOPTIONAL, DB_E_ERRORSINCOMMAND))
    End Function

    ''' <summary>
    ''' Rewrites only the text outside 'string literals' and [bracketed names]: DELETE * FROM becomes
    ''' DELETE FROM, the join operator &amp; becomes ||, True/False become -1/0 as Jet stores them, a ;
    ''' that closes a subquery is dropped, and UPDATE t SET t.Col loses the t. that SQLite refuses.
    ''' </summary>
    Friend Function ToSqlite(ByVal sql As String) As String
        Dim lstrTable As String = Regex.Match(sql, "^\s*UPDATE\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
        Dim parts() As String = Regex.Split(sql, "('(?:[^']|'')*'|\[[^\]]*\])")
        For i As Integer = 0 To parts.Length - 1 Step 2
            Dim s As String = parts(i)
            If i = 0 Then s = Regex.Replace(s, "^(\s*DELETE)\s+\*", "$1", RegexOptions.IgnoreCase)
            s = s.Replace("&", "||")
            s = Regex.Replace(s, "\bTrue\b", "-1", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bFalse\b", "0", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, ";(\s*\))", "$1")
            If lstrTable <> "" Then s = Regex.Replace(s, "\b" & lstrTable & "\.", "", RegexOptions.IgnoreCase)
            parts(i) = s
        Next
        Return String.Concat(parts)
    End Function

    Friend Function Prepare(ByVal conn As Connection, ByVal sql As String, ByVal values As List(Of Parameter)) As SqliteCommand
        Dim cmd As New SqliteCommand(ToSqlite(sql), conn.Db)
        If values IsNot Nothing Then
            For Each p As Parameter In values
                cmd.Parameters.Add(New SqliteParameter With {.Value = If(p.Value, DBNull.Value)})
            Next
        End If
        Return cmd
    End Function

    Friend Sub Run(ByVal conn As Connection, ByVal sql As String, ByVal values As List(Of Parameter))
        Using cmd As SqliteCommand = Prepare(conn, sql, values)
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqliteException
                Throw ToComException(ex)
            End Try
        End Using
    End Sub
End Module
