''' <summary>
''' What the launcher does, through frmMain on a temporary copy of the sample AMPS folder (stubs/AMPS),
''' with the DataPath and XMLFolder settings pointed at that copy.
''' </summary>
Public Class frmMainTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh instance and so its own random folder, which keeps the tests from
    ''' seeing each other's deletions or saved settings.
    ''' </summary>
    ReadOnly sAMPS As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ''' <summary>
    ''' The trailing separator lets the tests build library paths as sData &amp; name &amp; ".mdb".
    ''' </summary>
    ReadOnly sData As String = IO.Path.Combine(sAMPS, "MediaManager", "data2010") & IO.Path.DirectorySeparatorChar
    ReadOnly sXML As String = IO.Path.Combine(sAMPS, "XML", "AMPSmm.xml")

    Public Sub New()
        ' Copies the sample folder shipped beside the test binaries and points DataPath and
        ' XMLFolder at the copy, so tests can delete and rewrite files there without touching the
        ' originals.
        FileIO.FileSystem.CopyDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AMPS"), sAMPS)
        mmLaunch.My.MySettings.Default("DataPath") = sData
        mmLaunch.My.MySettings.Default("XMLFolder") = IO.Path.GetDirectoryName(sXML)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete also removes any AMPSmm.xml a test rewrote.
        IO.Directory.Delete(sAMPS, True)
    End Sub

    Private Function Start() As mmLaunch.frmMain
        Dim form As New mmLaunch.frmMain
        ' Showing the form runs its Load handling, so the list, status and preselection are in
        ' place before the asserts.
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartListsTheLibrariesAndPreselectsTheOneAMPSmmXmlNames()
        Using form = Start()
            ' The list order is not asserted, so the items are sorted before comparing.
            Assert.Equal({"Archive", "Empty", "Jazz", "MyMedia", "Rock"}, form.lstFiles.Items.Cast(Of String)().OrderBy(Function(s) s))
            Assert.Equal("5 media databases found.", form.sbStatus.Text)
            Assert.Equal("Rock", form.lstFiles.SelectedItem)
            Assert.Equal("3 tracks in library.", form.lblTracks.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutAMPSmmXmlPreselectsMyMediaAndCountsOneLibrary()
        ' Deleting these four leaves MyMedia as the only library, which checks the singular status
        ' wording and the preselection used when AMPSmm.xml is absent.
        IO.File.Delete(sXML)
        For Each sLibrary As String In {"Archive", "Empty", "Jazz", "Rock"}
            IO.File.Delete(sData & sLibrary & ".mdb")
        Next

        Using form = Start()
            Assert.Equal("1 media database found.", form.sbStatus.Text)
            Assert.Equal("MyMedia", form.lstFiles.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub StartPreselectsNothingWhenAMPSmmXmlNamesALibraryThatIsGone()
        ' XMLINI loads the copied AMPSmm.xml first, so only AccessPath changes before Commit.
        Dim ini As New mmLaunch.XMLINI(sXML)
        ini.SaveSetting("General", "AccessPath", sData & "Gone.mdb")
        ini.Commit()

        Using form = Start()
            Assert.Null(form.lstFiles.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub OKSavesTheChosenLibraryIntoAMPSmmXml()
        Using form = Start()
            form.lstFiles.SelectedItem = "Jazz"
            ' OK's work without its End, which would stop the test run.
            GetType(mmLaunch.frmMain).GetMethod("LaunchDatabase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {sData & "Jazz.mdb"})
        End Using

        ' A new XMLINI rereads the file, so these asserts see what LaunchDatabase wrote to disk.
        ' Database holds the library's name without its folder or ".mdb".
        Dim ini As New mmLaunch.XMLINI(sXML)
        Assert.Equal(sData & "Jazz.mdb", ini.GetSetting("General/AccessPath", ""))
        Assert.Equal("Jazz", ini.GetSetting("General/Database", ""))
    End Sub

    <Fact>
    Public Sub SelectShowsTheTrackCountOrADataError()
        Using form = Start()
            ' Each pair is a library and the track text expected after selecting it, covering zero
            ' tracks, a single track, a count with a thousands separator and a library that fails
            ' to open.
            For Each expected In {({"Empty", "0 tracks in library."}), ({"Jazz", "1 track in library."}),
                                  ({"MyMedia", "1,234 tracks in library."}), ({"Archive", "Data Error! Unable to open library."})}
                ' Setting SelectedItem raises the list's selection change, which updates both
                ' labels before the asserts run.
                form.lstFiles.SelectedItem = expected(0)
                Assert.Equal(expected(0), form.lblCurrentDatabase.Text)
                Assert.Equal(expected(1), form.lblTracks.Text)
            Next
        End Using
    End Sub

End Class
