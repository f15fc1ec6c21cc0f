''' <summary>
''' Exercises XMLINI against a temporary file. A file that does not exist yet yields the default.
''' Saving the same section and key twice keeps only the last value. Commit writes what a new
''' instance then reads back by its "Section/Key" path, and a key that was never saved gives the
''' default. The Finally removes the file.
''' </summary>
Public Class XMLINITests

    <Fact>
    Public Sub WhatCommitWritesReadsBackAndMissingGivesDefault()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xml")
        Try
            Assert.Equal("none", New mmLaunch.XMLINI(file).GetSetting("General/AccessPath", "none"))

            Dim ini As New mmLaunch.XMLINI(file)
            ini.SaveSetting("General", "AccessPath", "c:\data\Rock.mdb")
            ini.SaveSetting("General", "Database", "Rock")
            ini.SaveSetting("General", "AccessPath", "c:\data\Jazz.mdb")
            ini.Commit()

            Dim reread As New mmLaunch.XMLINI(file)
            Assert.Equal("c:\data\Jazz.mdb", reread.GetSetting("General/AccessPath", "none"))
            Assert.Equal("Rock", reread.GetSetting("General/Database", "none"))
            Assert.Equal("none", reread.GetSetting("General/Missing", "none"))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
