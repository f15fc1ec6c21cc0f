' Stand-in for the Jet OLE DB provider, which only Windows has: built into mmLaunch where the
' build is not on Windows, in place of System.Data's OleDb classes. It holds only what modDBO
' calls, and hands the command's SQL to mdbtools' mdb-sql, run on the connection string's
' Data Source.

Option Strict On
Option Explicit On

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' The Data Source path is read from the ConnectionString on each call, so changing
    ''' ConnectionString after Open also changes which file ExecuteScalar runs mdb-sql against.
    ''' </summary>
    Public Class OleDbConnection
        Implements IDbConnection

        Public Property ConnectionString As String Implements IDbConnection.ConnectionString
        Public ReadOnly Property ConnectionTimeout As Integer Implements IDbConnection.ConnectionTimeout
        Public ReadOnly Property Database As String Implements IDbConnection.Database
        Public ReadOnly Property State As ConnectionState Implements IDbConnection.State

        Friend ReadOnly Property DataSource As String
            Get
                Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
                Return CStr(builder("Data Source"))
            End Get
        End Property

        ''' <summary>
        ''' Open only checks that the Data Source file exists, throwing FileNotFoundException if
        ''' not. It opens nothing and leaves State at Closed, whereas System.Data's OleDbConnection
        ''' connects through the provider and then reports Open.
        ''' </summary>
        Public Sub Open() Implements IDbConnection.Open
            If Not IO.File.Exists(DataSource) Then
                Throw New IO.FileNotFoundException("The library does not exist.", DataSource)
            End If
        End Sub

        Public Function CreateCommand() As IDbCommand Implements IDbConnection.CreateCommand
            Return New OleDbCommand With {.Connection = Me}
        End Function

        Public Sub Close() Implements IDbConnection.Close, IDisposable.Dispose
        End Sub

        ' modDBO calls none of these.
        Public Function BeginTransaction() As IDbTransaction Implements IDbConnection.BeginTransaction
            Throw New NotSupportedException()
        End Function

        Public Function BeginTransaction(il As IsolationLevel) As IDbTransaction Implements IDbConnection.BeginTransaction
            Throw New NotSupportedException()
        End Function

        Public Sub ChangeDatabase(databaseName As String) Implements IDbConnection.ChangeDatabase
            Throw New NotSupportedException()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDbCommand

        Public Property CommandText As String Implements IDbCommand.CommandText
        Public Property CommandTimeout As Integer Implements IDbCommand.CommandTimeout
        Public Property CommandType As CommandType Implements IDbCommand.CommandType
        Public Property Connection As IDbConnection Implements IDbCommand.Connection
        Public ReadOnly Property Parameters As IDataParameterCollection Implements IDbCommand.Parameters
        Public Property Transaction As IDbTransaction Implements IDbCommand.Transaction
        Public Property UpdatedRowSource As UpdateRowSource Implements IDbCommand.UpdatedRowSource

        ''' <summary>
        ''' System.Data's ExecuteScalar returns the first column of the first row as a typed value,
        ''' or Nothing when there are no rows. This stub returns the first nonblank output line as a
        ''' String and throws InvalidOperationException when there is none.
        ''' </summary>
        Public Function ExecuteScalar() As Object Implements IDbCommand.ExecuteScalar
            ' mdb-sql prints the value on a line of its own; where it prints none, it names the
            ' fault (a missing table, say) on stderr.
            Dim info As New ProcessStartInfo("mdb-sql", "-P -H -F """ & CType(Connection, OleDbConnection).DataSource & """") With {
                .UseShellExecute = False,
                .RedirectStandardInput = True,
                .RedirectStandardOutput = True,
                .RedirectStandardError = True}

            Using mdbSql As Process = Process.Start(info)
                mdbSql.StandardInput.WriteLine(CommandText)
                mdbSql.StandardInput.Close()
                Dim sOutput As String = mdbSql.StandardOutput.ReadToEnd()
                Dim sErrors As String = mdbSql.StandardError.ReadToEnd()
                mdbSql.WaitForExit()

                For Each sLine As String In sOutput.Split(ControlChars.Lf)
                    If sLine.Trim() <> "" Then Return sLine.Trim()
                Next
                Throw New InvalidOperationException(sErrors.Trim())
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' modDBO calls none of these.
        Public Sub Cancel() Implements IDbCommand.Cancel, IDbCommand.Prepare
            Throw New NotSupportedException()
        End Sub

        Public Function CreateParameter() As IDbDataParameter Implements IDbCommand.CreateParameter
            Throw New NotSupportedException()
        End Function

        Public Function ExecuteNonQuery() As Integer Implements IDbCommand.ExecuteNonQuery
            Throw New NotSupportedException()
        End Function

        Public Function ExecuteReader() As IDataReader Implements IDbCommand.ExecuteReader
            Throw New NotSupportedException()
        End Function

        Public Function ExecuteReader(behavior As CommandBehavior) As IDataReader Implements IDbCommand.ExecuteReader
            Throw New NotSupportedException()
        End Function
    End Class
End Namespace
