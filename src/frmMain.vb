Option Explicit On

Public Class frmMain
    Dim iCountLibraries As Integer = 0
    ''' <summary>
    ''' Must end with a separator, because DoShowCurrentItem appends the library name directly.
    ''' </summary>
    Dim sPath As String = My.Settings.DataPath
    Dim sFullPath As String = ""
    Dim sCurrentPath As String = ""
    Dim sCurrent As String = ""
    Dim sDefault As String = ""

    Private Sub PrepareINI()
        Dim XMLPath As String = ""

        XMLPath = IO.Path.Combine(My.Settings.XMLFolder, "AMPSmm.xml")

        iniLibrary = New XMLINI(XMLPath)

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        End
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PrepareINI must run first, since PrepareValues reads iniLibrary; the list must be filled
        ' before the default is selected.
        PrepareINI()
        PrepareValues()
        PopulateList(sPath)

        Dim i As Integer

        For i = 0 To lstFiles.Items.Count - 1
            If lstFiles.Items(i) = sDefault Then
                ' Selecting raises SelectedIndexChanged, which sets sCurrentPath; with no match
                ' nothing is selected and OK launches nothing.
                lstFiles.SelectedItem = lstFiles.Items(i)
            End If
        Next i
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If sCurrentPath <> "" Then
            LaunchDatabase(sCurrentPath)
        End If
        End
    End Sub

    Private Sub PrepareValues()
        ' Define some starting values, based on the media database values.

        sFullPath = iniLibrary.GetSetting("General/AccessPath", "")

        If sFullPath = "" Then
            sFullPath = IO.Path.Combine(sPath, "MyMedia.mdb")
        End If

        ' For example "c:\AMPS\MediaManager\data2010\MyMedia.mdb" gives "MyMedia", the list entry
        ' to preselect.
        sDefault = TrimFSOName(My.Computer.FileSystem.GetName(sFullPath))
    End Sub

    Private Sub LaunchDatabase(target As String)
        ' Start AMPSmm.exe to open the specified music catalog.

        ' First, save the setting in the AMPSmm.xml file.
        iniLibrary.SaveSetting("General", "AccessPath", sCurrentPath)
        iniLibrary.SaveSetting("General", "Database", sCurrent)
        ' Written before the process starts so AMPSmm.exe reads the new selection.
        iniLibrary.Commit()
        System.Threading.Thread.Sleep(500)

        Dim path As String = My.Application.Info.DirectoryPath & "\AMPSmm.exe"

        ' If the executable is missing, the choice is still saved but nothing starts.
        If My.Computer.FileSystem.FileExists(path) = True Then
            System.Diagnostics.Process.Start(path)
        End If
    End Sub

    Private Sub PopulateList(ByVal myPath As String)
        ' Populate the ListBox with the filenames of all Access database files
        ' in the specified folder.

        If IO.Directory.Exists(myPath) = False Then
            MsgBox("Open AMPSmm first and create one or more media libraries.", MsgBoxStyle.OkOnly, "Critical Error - No Data Directory Found")
            End
        End If

        lstFiles.Items.Clear()
        iCountLibraries = 0

        For Each file As String In My.Computer.FileSystem.GetFiles(myPath, FileIO.SearchOption.SearchTopLevelOnly, "*.mdb")
            lstFiles.Items.Add(TrimFSOName(file))
            iCountLibraries = iCountLibraries + 1
        Next

        If iCountLibraries = 0 Then
            MsgBox("No media library to load!", MsgBoxStyle.OkOnly, "Error - Missing Media Library")
            End
        ElseIf iCountLibraries = 1 Then
            sbStatus.Text = iCountLibraries & " media database found."
        Else
            sbStatus.Text = iCountLibraries & " media databases found."
        End If

    End Sub

    ''' <summary>
    ''' Example: "c:\data\Rock.mdb" or "/data/Rock.mdb" gives "Rock". A name without a backslash or
    ''' slash keeps everything before the extension; input under four characters throws.
    ''' </summary>
    Function TrimFSOName(fullpath As String) As String
        ' Given a full path to a file, extract the filename only
        ' without the 4-character extension (".mdb").

        Dim sTrim As String = fullpath
        sTrim = sTrim.Remove(sTrim.Length - 4)
        sTrim = sTrim.Remove(0, sTrim.LastIndexOfAny({"\"c, "/"c}) + 1)
        Return sTrim
    End Function

    Private Sub lstFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstFiles.SelectedIndexChanged
        DoShowCurrentItem()
    End Sub

    Private Sub DoShowCurrentItem()
        sCurrent = lstFiles.SelectedItem
        lblCurrentDatabase.Text = sCurrent
        sCurrentPath = sPath & sCurrent & ".mdb"

        lblTracks.Text = ""
        Dim iTracks As Integer = 0

        ' A missing file clears sCurrentPath so OK will not launch it; a failed count keeps the
        ' path.
        If My.Computer.FileSystem.FileExists(sCurrentPath) = True Then
            iTracks = CountLibraryTracks(sCurrentPath)
        Else
            iTracks = -1
            sCurrentPath = ""
        End If

        Select Case iTracks
            Case -1
                lblTracks.Text = "Data Error! Unable to open library."
            Case 0
                lblTracks.Text = iTracks.ToString & " tracks in library."
            Case 1
                lblTracks.Text = iTracks.ToString & " track in library."
            Case Else
                ' Example: 12345 shows as "12,345", with separators from the current culture.
                lblTracks.Text = Format(iTracks, "#,##0") & " tracks in library."
        End Select
    End Sub

End Class
