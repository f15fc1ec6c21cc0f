' Database functions.

Option Strict On
Option Explicit On

Imports System.Data.OleDb

Module modDBO

    Private DBConn1 As IDbConnection = Nothing

    Function CountLibraryTracks(ByVal path As String) As Integer
        ' Count the number of tracks contained in the specified library.

        CountLibraryTracks = 0

        DBConn1 = New OleDbConnection
        DBConn1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & path & ";persist security info=False"
        ' Open is outside the Try, so a failure to open throws to the caller rather than returning
        ' -1.
        DBConn1.Open()

        Dim DBComm As OleDbCommand = CType(DBConn1.CreateCommand(), OleDbCommand)

        Try  ' If the file is locked because someone else has it opened, this will fail.
            DBComm.CommandText = "select count(*) from MyMedia"
            CountLibraryTracks = CType(DBComm.ExecuteScalar(), Integer)
        Catch
            ' DoShowCurrentItem reports -1 as a data error.
            CountLibraryTracks = -1  ' Signal an error.
        Finally
            DBConn1.Close()
        End Try

    End Function

End Module
