' Stand-in for qualafen.data.clsDataAccess, the maker's data-access class (not here). It runs the
' given SQL Server SQL on PostgreSQL through Npgsql (stubs/sqlserver.sql makes it fit). Every
' enumDatabaseRef goes to the one database named in the [database] section of the user's INI file
' (keys host, port, name, user, password).
Imports Npgsql

Namespace qualafen.data

    Public Class clsDataAccess

        Public Enum enumDatabaseRef
            main
            QualafenData
            dictations
            db_zalraVio
            qualafen
        End Enum

        ' A list of statements runs in one transaction whichever type is given.
        Public Enum SQLExecutionType
            SQL
            NonQuery
            Transaction
        End Enum

        ' The name of the one database every enumDatabaseRef goes to.
        Public Shared ReadOnly Property DatabaseName_Oncomaint As String
            Get
                Return Setting("name")
            End Get
        End Property

        Public Shared Function GetDT(ByVal db As enumDatabaseRef, ByVal sql As String, Optional ByVal timeout As Integer = -1) As DataTable
            Return Fill(sql, Nothing, timeout)
        End Function

        ' For new code: values go in params, named like "@p" in the SQL.
        Public Shared Function GetDT(ByVal db As enumDatabaseRef, ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As DataTable
            Return Fill(sql, params, -1)
        End Function

        ' The first row's field, Nothing when there is no row.
        Public Shared Function GetFieldValue(ByVal field As String, ByVal db As enumDatabaseRef, ByVal sql As String) As Object
            Return FirstValue(field, Fill(sql, Nothing, -1))
        End Function

        ' The first row's field converted to T; the type's default for no row or DBNull.
        Public Shared Function GetFieldValue(Of T)(ByVal field As String, Optional ByVal db As enumDatabaseRef = enumDatabaseRef.main, Optional ByVal sql As String = "") As T
            Return ConvertTo(Of T)(FirstValue(field, Fill(sql, Nothing, -1)))
        End Function

        Public Shared Function GetFieldValue(Of T)(ByVal field As String, ByVal db As enumDatabaseRef, ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As T
            Return ConvertTo(Of T)(FirstValue(field, Fill(sql, params, -1)))
        End Function

        ' Returns the number of rows affected.
        Public Shared Function SQLExecCmd(ByVal db As enumDatabaseRef, ByVal sql As String) As Integer
            Return Execute(New List(Of String) From {sql}, Nothing, -1)
        End Function

        Public Shared Function SQLExecCmd(ByVal db As enumDatabaseRef, ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As Integer
            Return Execute(New List(Of String) From {sql}, params, -1)
        End Function

        Public Shared Function SQLExecCmd(ByVal db As enumDatabaseRef, ByVal sqls As List(Of String), ByVal type As SQLExecutionType, Optional ByVal timeout As Integer = -1) As Integer
            Return Execute(sqls, Nothing, timeout)
        End Function

        Private Shared Function Setting(ByVal key As String) As String
            Return clsSharedMethod.ReadUserIniValue("database", key, "", False)
        End Function

        Private Shared Function Connect() As NpgsqlConnection
            Dim csb As New NpgsqlConnectionStringBuilder()
            csb.Host = Setting("host")
            If Setting("port") <> "" Then csb.Port = CInt(Setting("port"))
            csb.Database = Setting("name")
            csb.Username = Setting("user")
            csb.Password = Setting("password")
            csb.Enlist = False
            Dim cn As New NpgsqlConnection(csb.ConnectionString)
            cn.Open()
            Return cn
        End Function

        Private Shared Function NewCommand(ByVal cn As NpgsqlConnection, ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal timeout As Integer) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, cn)
            If timeout > 0 Then cmd.CommandTimeout = timeout
            If params IsNot Nothing Then
                For Each p As KeyValuePair(Of String, Object) In params
                    cmd.Parameters.AddWithValue(p.Key, If(p.Value, DBNull.Value))
                Next
            End If
            Return cmd
        End Function

        Private Shared Function Fill(ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal timeout As Integer) As DataTable
            Using cn As NpgsqlConnection = Connect(), cmd As NpgsqlCommand = NewCommand(cn, sql, params, timeout), da As New NpgsqlDataAdapter(cmd)
                Dim dt As New DataTable()
                da.Fill(dt)
                Return dt
            End Using
        End Function

        Private Shared Function Execute(ByVal sqls As List(Of String), ByVal params As Dictionary(Of String, Object), ByVal timeout As Integer) As Integer
            Dim rows As Integer = 0
            Using cn As NpgsqlConnection = Connect(), tx As NpgsqlTransaction = cn.BeginTransaction()
                For Each sql As String In sqls
                    Using cmd As NpgsqlCommand = NewCommand(cn, sql, params, timeout)
                        cmd.Transaction = tx
                        rows += cmd.ExecuteNonQuery()
                    End Using
                Next
                tx.Commit()
            End Using
            Return rows
        End Function

        Private Shared Function FirstValue(ByVal field As String, ByVal dt As DataTable) As Object
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)(field)
        End Function

        Private Shared Function ConvertTo(Of T)(ByVal value As Object) As T
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
            If TypeOf value Is T Then Return DirectCast(value, T)
            Return DirectCast(Convert.ChangeType(value, GetType(T), Globalization.CultureInfo.InvariantCulture), T)
        End Function

    End Class

End Namespace
