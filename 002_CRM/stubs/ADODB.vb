' Stand-in for ADO (ADODB) with the Jet OLE DB provider, which are Windows COM code: only the
' members that frmMain and frmDetails call, handing their SQL to SQLite through Mono.Data.Sqlite.
' crm.mdb is an SQLite database file.
Namespace ADODB
    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
    End Enum

    Public Enum LockTypeEnum
        adLockReadOnly = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum DataTypeEnum
        adVarWChar = 202
        adLongVarWChar = 203
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Class Connection
        Public Provider As String
        Private mSqlite As SqliteConnection

        Public Sub Open(ByVal ConnectionString As String)
            Dim Builder As New System.Data.Common.DbConnectionStringBuilder
            Builder.ConnectionString = ConnectionString
            ' As with Jet, the path is relative to the current directory, written with a backslash,
            ' and a missing file is an error rather than a new empty database.
            Dim Path As String = CStr(Builder("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            mSqlite = New SqliteConnection("Data Source=" & Path & ";FailIfMissing=True")
            mSqlite.Open()
        End Sub

        Public Function Execute(ByVal CommandText As String) As Recordset
            Execute = New Recordset
            Execute.Open(CommandText, Me)
        End Function

        Public Sub Close()
            mSqlite.Close()
        End Sub

        Friend Function CreateCommand(ByVal CommandText As String) As SqliteCommand
            ' Jet's @@Identity is SQLite's last_insert_rowid(): the last ID generated on this connection.
            Return New SqliteCommand(Regex.Replace(CommandText, "@@Identity", "last_insert_rowid()", RegexOptions.IgnoreCase), mSqlite)
        End Function
    End Class

    Public Class Recordset
        Private mReader As SqliteDataReader
        Public EOF As Boolean = True

        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly)
            mReader = ActiveConnection.CreateCommand(Source).ExecuteReader()
            MoveNext()
        End Sub

        Public Sub MoveNext()
            EOF = Not mReader.Read()
        End Sub

        Public ReadOnly Property Fields(ByVal Name As String) As Field
            Get
                Return New Field With {.Value = mReader(Name)}
            End Get
        End Property

        Public Sub Close()
            mReader.Close()
        End Sub
    End Class

    Public Class Field
        Public Value As Object
    End Class

    Public Class Command
        Public ActiveConnection As Connection
        Public CommandType As CommandTypeEnum
        Public CommandText As String
        Public ReadOnly Parameters As New Parameters

        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
            Return New Parameter With {.Value = Value}
        End Function

        Public Sub Execute()
            Dim Sql As SqliteCommand = ActiveConnection.CreateCommand(CommandText)
            ' Left unnamed, each is bound to the ? at its own place in Parameters.
            For Each Parameter As Parameter In Parameters
                Sql.Parameters.Add(New SqliteParameter With {.Value = Parameter.Value})
            Next
            Sql.ExecuteNonQuery()
        End Sub
    End Class

    Public Class Parameter
        Public Value As Object
    End Class

    Public Class Parameters
        Inherits List(Of Parameter)

        Public Sub Append(ByVal Parameter As Parameter)
            Add(Parameter)
        End Sub
    End Class
End Namespace
