' Builds a SQL Server TIGER street database through a wizard. It downloads per-state zip archives
' from the census website into a temp folder, extracts their record type 1 and 2 files, tests a
' connection, runs a schema script through osql, bulk-loads type 1 records through bcp, then loads
' FIPS data and runs an index script. Settings live in the vars hashtable, read from and written
' to config.ini beside the executable. The download, extract, load, FIPS and index steps each run
' on a thread started by a button and report progress through OnFormThread; Main_Closing aborts
' any of them still alive. Later steps walk the state subfolders of TempFolder that the download
' creates, and loading reads the .rt1 files that extraction leaves there.
Imports System.IO
Imports System.Threading
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.Text.RegularExpressions
Imports ICSharpCode.SharpZipLib.Zip


Public Class Main

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Wizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wizard1.Load

    End Sub
    ''' <summary>
    ''' Settings keyed by name, such as tempfolder, bcppath, dblatest and fipsfile. btnTEST_Click
    ''' adds the connection string under dcon, which LoadType1 reads.
    ''' </summary>
    Public vars As Hashtable
    ''' <summary>
    ''' Startup folder, always ending in a backslash so names like config.ini, tiger_MIN1.txt,
    ''' fips55.txt and indices.txt can be appended directly.
    ''' </summary>
    Public appdir As String
    ''' <summary>
    ''' Download root, kept ending in a backslash so a state code or fips.zip can be appended. Each
    ''' state gets its own subfolder under it.
    ''' </summary>
    Private TempFolder As String
    ''' <summary>
    ''' Replaces vars with the contents of config.ini and recomputes appdir and TempFolder. It runs
    ''' at form load and after each save, so the fields match the file.
    ''' </summary>
    Private Sub LoadVars()
        appdir = Application.StartupPath
        If Not appdir.EndsWith("\") Then
            appdir = appdir & "\"
        End If
        vars = com.dorlara.INItoHashtable.ReadINI(appdir + "config.ini", "|")
        TempFolder = vars("tempfolder")
        If Not TempFolder.EndsWith("\") Then TempFolder &= "\"
    End Sub
    ''' <summary>
    ''' Saves the whole vars table with the same separator LoadVars reads with. Callers follow it
    ''' with LoadVars.
    ''' </summary>
    Private Sub writevars()
        com.dorlara.INItoHashtable.WriteINI(vars, appdir + "config.ini", "|")
    End Sub
    ''' <summary>
    ''' Runs a change to the form's controls on the form's own thread, and waits for it. The long
    ''' steps call it from their worker threads. Once the form is closed there is nothing to change.
    ''' </summary>
    Private Sub OnFormThread(ByVal change As MethodInvoker)
        ' Invoke is synchronous, so paired updates such as setting Maximum and then Value take
        ' effect in the order the worker issues them.
        If IsHandleCreated Then Invoke(change)
    End Sub

#Region "Downloads"
    ''' <summary>
    ''' Scrapes the index page for state links, then each state page for archive links, and saves
    ''' each archive into TempFolder\&lt;code&gt;\. On error it shows the message and re-enables
    ''' Button2 so the user can start again, while Next stays disabled.
    ''' </summary>
    Public Sub downloadTiger()


        Try
            Wizard1.NextEnabled = False
            ' Rereads the folder from vars, trimmed, and restores the trailing backslash so the
            ' state folder paths below concatenate correctly.
            TempFolder = vars("tempfolder").Trim
            If Not TempFolder.EndsWith("\") Then TempFolder &= "\"

            OnFormThread(Sub() lblState.Text = "Gathering Download Locations")
            ' Matches a link to the 2004 directory followed by a two-letter code and a slash. For
            ' code CA, abbr is CA and url ends in CA/, so zip names can later be appended to url.
            Dim stateBlock As String = "<a href=""(?'url'http://www2.census.gov/geo/tiger/tiger2004fe/(?'abbr'[A-Z]{2})/)"">(?'state'[\w ]+)</a>"

            Dim wc As New System.Net.WebClient

            Dim data() As Byte
            Dim strData, strURL As String

            ' get the html for the main page
            data = wc.DownloadData("http://www.census.gov/geo/www/tiger/tiger2004fe/tgr2004fe.html")
            ' ASCII decoding is enough here because only the link markup is matched.
            strData = System.Text.Encoding.ASCII.GetString(data)

            ' get the matches for the state downloads
            Dim stateMatches As MatchCollection
            ' IgnoreCase lets HREF and href both match.
            stateMatches = Regex.Matches(strData, stateBlock, RegexOptions.IgnoreCase Or RegexOptions.Multiline)


            ' then parse each state's page for the download location
            Dim sMatch As Match
            Dim cMatch As Match
            Dim strState, strDir As String
            Dim zipMatches As MatchCollection
            ' Matches a relative link such as tgr06001.zip. The url group is the bare file name,
            ' so it serves both as the local file name and as the suffix of the download address.
            Dim strZipSearch As String = "<a href=""(?'url'tgr(?'code'\d{5}).zip)"">"
            Dim zipPath As String

            ' setup the progress bars. do to the cleanliness of the census website, the
            ' percentage done display will be inacurate since the number of files in each
            ' state will be variable.
            OnFormThread(Sub() pbState.Maximum = stateMatches.Count)
            OnFormThread(Sub() pbState.Value = 0)

            For Each sMatch In stateMatches
                ' parse each state for the files.
                strData = ""
                strState = sMatch.Groups("abbr").Value
                OnFormThread(Sub() lblState.Text = "State/Territory: " & strState & "")

                ' check state dir exists
                strDir = TempFolder & strState & "\"
                If Directory.Exists(strDir) = False Then
                    Directory.CreateDirectory(strDir)
                End If

                ' parse for downloads
                strURL = sMatch.Groups("url").Value
                strData = System.Text.Encoding.ASCII.GetString(wc.DownloadData(strURL))

                ' Each state page is searched separately, so pb.Maximum reflects that state's
                ' archive count only.
                zipMatches = Regex.Matches(strData, strZipSearch, RegexOptions.IgnoreCase Or RegexOptions.Multiline)
                OnFormThread(Sub() pb.Maximum = zipMatches.Count)
                OnFormThread(Sub() pb.Value = 0)

                For Each cMatch In zipMatches
                    OnFormThread(Sub() lblDown.Text = cMatch.Groups("url").Value)

                    ' check that the file: archive -> state -> file exists
                    zipPath = strDir + cMatch.Groups("url").Value

                    ' Archives already on disk are not fetched again, so a rerun after a failure
                    ' continues where it stopped.
                    If File.Exists(zipPath) = False Then

                        wc.DownloadFile(strURL + cMatch.Groups("url").Value, zipPath)
                    End If

                    OnFormThread(Sub() pb.Value += 1)
                Next
                OnFormThread(Sub() pbState.Value += 1)
            Next
            ' Next is enabled only once every state has been walked without an exception.
            Wizard1.NextEnabled = True
            OnFormThread(Sub() lblState.Text = "Downloads Complete")
        Catch ex As Exception
            MsgBox(ex.Message)
            OnFormThread(Sub() Button2.Enabled = True)
        End Try
    End Sub
    Private downThread As Thread
    ''' <summary>
    ''' Disabling the button keeps a second download thread from starting. downThread is kept so
    ''' Main_Closing can abort it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Enabled = False
        downThread = New Thread(AddressOf downloadTiger)
        downThread.Start()
    End Sub

#End Region

#Region "Temp Path"
    ''' <summary>
    ''' The chosen folder is only shown here. It reaches vars and config.ini when the page is left
    ''' through TempPath_CloseFromNext. Cancelling the dialog disables Next.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If fbd.ShowDialog(Me) = DialogResult.OK Then
            lblPath.Text = fbd.SelectedPath
            Wizard1.NextEnabled = True
            TempFolder = vars("tempfolder").Trim
            If Not TempFolder.EndsWith("\") Then TempFolder &= "\"
        Else
            Wizard1.NextEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the saved folder only if it is set and still exists. Otherwise the label is blanked
    ''' and Next stays disabled until a folder is picked.
    ''' </summary>
    Private Sub TempPath_ShowFromNext(ByVal sender As Object, ByVal e As System.EventArgs) Handles TempPath.ShowFromNext
        If Not vars("tempfolder") = "" Then
            If Directory.Exists(vars("tempfolder")) = True Then
                lblPath.Text = vars("tempfolder")
                Wizard1.NextEnabled = True
            Else
                lblPath.Text = ""
                Wizard1.NextEnabled = False
            End If
        Else
            lblPath.Text = ""
            Wizard1.NextEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the label into vars, saves, then reloads so TempFolder picks up the new folder with
    ''' its trailing backslash.
    ''' </summary>
    Private Sub TempPath_CloseFromNext(ByVal sender As Object, ByVal e As Gui.Wizard.PageEventArgs) Handles TempPath.CloseFromNext
        vars("tempfolder") = lblPath.Text
        writevars()
        LoadVars()
    End Sub
#End Region

#Region "Extract"
    Dim exThread As Thread
    ''' <summary>
    ''' Next stays disabled until extractFiles finishes and turns it back on.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button3.Enabled = False
        Wizard1.NextEnabled = False
        exThread = New System.Threading.Thread(AddressOf extractFiles)
        exThread.Start()
    End Sub
    ''' <summary>
    ''' The third argument of ExtractZip is a name filter, so each archive is opened twice and only
    ''' entries matching rt1, then rt2, are written into the archive's own folder. A failing archive
    ''' shows its message and file name, and the loop moves on to the next one.
    ''' </summary>
    Private Sub extractFiles()
        ' get the directories in the download dir. for census 2004, each state dir will contain a zip
        ' file for each county/state '3 digit code'

        ' setup the progress bars
        Dim dirs() As String = Directory.GetDirectories(TempFolder)
        OnFormThread(Sub() pbDir.Maximum = dirs.Length)
        OnFormThread(Sub() pbDir.Value = 0)

        For Each dirPath As String In dirs

            ' update the state
            OnFormThread(Sub() lblDir.Text = dirPath)

            ' setup the progress bar for the zip extraction
            Dim Files() As String = Directory.GetFiles(dirPath, "*.zip")
            OnFormThread(Sub() pbZIP.Maximum = Files.Length)
            OnFormThread(Sub() pbZIP.Value = 0)

            For Each fileName As String In Files
                ' start extraction        

                ' inform the user of the current zip file
                OnFormThread(Sub() lblZIP.Text = "Extracting " & fileName)
                Dim fz As FastZip = New FastZip
                Try
                    fz.ExtractZip(fileName, dirPath, "rt1")
                    fz.ExtractZip(fileName, dirPath, "rt2")
                Catch ex As Exception
                    MsgBox(ex.Message + vbCrLf + fileName)
                End Try
                fz = Nothing
                OnFormThread(Sub() pbZIP.Value += 1)

            Next
            OnFormThread(Sub() pbDir.Value += 1)
        Next

        OnFormThread(Sub() Button3.Enabled = True)
        Wizard1.NextEnabled = True
    End Sub
#End Region

#Region "Connection info"
    ''' <summary>
    ''' Returns True only when select 1 comes back as 1. Any exception, such as an unreachable
    ''' server or a rejected login, counts as failure, and each outcome shows a message.
    ''' </summary>
    Private Function testconn(ByVal conn As String) As Boolean

        Try
            If SqlHelper.ExecuteScalar(conn, CommandType.Text, "select 1") = 1 Then
                MsgBox("Success!", MsgBoxStyle.Information)
                Return True
            Else
                MsgBox("Failure.", MsgBoxStyle.Critical)
                Return False
            End If

        Catch ex As Exception
            MsgBox("Failure:" + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    Private Sub btnTEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTEST.Click
        ' Builds a SQL-login connection string from the four text boxes. It is stored in vars
        ' before the test, but Next is enabled only if the test passes.
        Dim conn As String = "server=" & tboxServer.Text.Trim & ";database=" & tboxDB.Text.Trim & ";uid=" & tboxUser.Text.Trim & ";pwd=" & tboxPass.Text.Trim & ";Trusted_Connection=False"
        vars("dcon") = conn

        If testconn(vars("dcon")) Then
            Wizard1.NextEnabled = True
        Else
            Wizard1.NextEnabled = False
        End If

    End Sub
#End Region

#Region "Schema"
    ''' <summary>
    ''' The filter limits the dialog to files named BCP.exe. The choice is saved to config.ini at
    ''' once and reloaded.
    ''' </summary>
    Private Sub btnBCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBCP.Click
        ofd.Filter = "BCP.exe|BCP.exe"
        If ofd.ShowDialog(Me) = DialogResult.OK Then
            tboxBCP.Text = ofd.FileName
            vars("bcppath") = ofd.FileName
            writevars()
            LoadVars()
            Wizard1.NextEnabled = True
        Else
            tboxBCP.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Prefills the saved bcp path only if that file still exists, and otherwise keeps Next
    ''' disabled.
    ''' </summary>
    Private Sub CreateSchema_ShowFromNext(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateSchema.ShowFromNext
        If System.IO.File.Exists(vars("bcppath")) Then
            tboxBCP.Text = vars("bcppath")
            Wizard1.NextEnabled = True
        Else
            tboxBCP.Text = ""
            Wizard1.NextEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, runs osql from the bcp folder. The osql path is derived by replacing
    ''' bcp.exe in the chosen path, and the script named by vars("dblatest") in appdir is executed.
    ''' The method waits for osql to exit before reporting.
    ''' </summary>
    Private Sub btnCreateSchema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateSchema.Click
        Dim args As String

        Try

            If MsgBox("Install TIGER tables/functions in database " & tboxDB.Text & "?" & vbCrLf & "All existing data will be lost.", MsgBoxStyle.OKCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            ' Yields for example -Sserver -Uuser -Ppass -ddb -i"<appdir><dblatest>". The quotes
            ' keep a path with spaces as one argument.
            args = "-S" & tboxServer.Text.Trim & " -U" & tboxUser.Text.Trim & " -P" & tboxPass.Text.Trim & " -d" & tboxDB.Text.Trim & " -i""" + appdir & vars("dblatest") & """"

            Dim P As New System.Diagnostics.Process
            P.StartInfo.FileName = tboxBCP.Text.Replace("bcp.exe", "osql.exe")
            P.StartInfo.Arguments = args
            P.Start()
            P.WaitForExit()

            MsgBox("Complete" & vbCrLf & "Ensure the tables and functions have been created before proceeding.")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

#End Region

#Region "Load Data"
    Dim loadThread As Thread
    ''' <summary>
    ''' Disables the button and Next until LoadType1's Finally block restores them.
    ''' </summary>
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        btnLoad.Enabled = False
        Wizard1.NextEnabled = False
        loadThread = New Thread(AddressOf LoadType1)
        loadThread.Start()
    End Sub
    ''' <summary>
    ''' Bulk-loads each .rt1 file into the staging table and then copies the qualifying rows into
    ''' tiger_01. Return inside the Try still runs Finally, so Cancel or a No to Continue Load
    ''' re-enables the controls.
    ''' </summary>
    Private Sub LoadType1()
        Try
            ' truncate the type 1 table, since it is not used to update the db.
            Dim t As MsgBoxResult = MsgBox("Truncate Type 1 Table First? (Recommended unless you are selectively loading states.)", MsgBoxStyle.YesNoCancel)

            If t = MsgBoxResult.Cancel Then
                Return
            ElseIf t = MsgBoxResult.Yes Then

                Try
                    SqlHelper.ExecuteNonQuery(vars("dcon"), CommandType.Text, "truncate table TIGER_01")
                Catch ex As Exception
                    MsgBox(ex.Message)
                    If MsgBox("Continue Load?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return
                    End If
                End Try

            End If
            ' Clearing staging first keeps rows left by an interrupted run from being copied into
            ' tiger_01 along with the first file.
            SqlHelper.ExecuteNonQuery(vars("dcon"), CommandType.Text, "truncate table TIGER_01_MIN_temp")

            ' get the directories in the download dir. for census 2004, each state dir will contain a zip
            ' file for each county/state '3 digit code'

            ' setup the progress bars
            Dim dirs() As String = Directory.GetDirectories(TempFolder)
            OnFormThread(Sub() pbLoadDir.Maximum = dirs.Length)
            OnFormThread(Sub() pbLoadDir.Value = 0)

            Dim FormatFile As String = appdir + "tiger_MIN1.txt"
            For Each dirPath As String In dirs

                ' update the state
                OnFormThread(Sub() txtLoadDir.Text = dirPath)

                Dim Files() As String = Directory.GetFiles(dirPath, "*.rt1")
                OnFormThread(Sub() pbT1File.Maximum = Files.Length)
                OnFormThread(Sub() pbT1File.Value = 0)

                For Each fileName As String In Files
                    OnFormThread(Sub() lblT1File.Text = "Loading " & fileName)
                    Dim p As New Diagnostics.Process
                    p.StartInfo.UseShellExecute = True
                    p.StartInfo.FileName = vars("bcppath").Trim
                    ' Loads into the staging table in the default schema using the tiger_MIN1.txt
                    ' format file. -m250000 sets how many row errors bcp tolerates before giving
                    ' up.
                    p.StartInfo.Arguments = tboxDB.Text.Trim + "..TIGER_01_MIN_TEMP in """ + fileName + """ -f""" + FormatFile + """ -S" + tboxServer.Text.Trim + " -U" + tboxUser.Text.Trim + " -P" + tboxPass.Text.Trim + " -m250000"
                    p.StartInfo.CreateNoWindow = True
                    p.Start()
                    ' Waiting matters because the insert and truncate below must not run while bcp
                    ' is still filling the staging table.
                    p.WaitForExit()

                    ' just to be certain, insert the load data into the type 1 table, then truncate the temp one
                    OnFormThread(Sub() lblT1File.Text = "Cleaning " & fileName)
                    Try
                        ' Keeps a row only if fename is non-empty, cfcc starts with A, and at
                        ' least one of fraddr/fraddl and one of zipr/zipl is non-null. For
                        ' example, cfcc A41 with fraddl and zipl set is kept, and the same row
                        ' with both zips null is dropped. Staging is then emptied for the next
                        ' file.
                        SqlHelper.ExecuteNonQuery(vars("dcon"), CommandType.Text, "insert into tiger_01 select * from tiger_01_MIN_temp where fename <> '' and left(cfcc,1) = 'A' and not (fraddr is null and fraddl is null )  and not (zipr is null and zipl is null );truncate table tiger_01_MIN_temp")
                    Catch ex As Exception
                        MsgBox(ex.Message + vbCrLf + fileName)
                        If MsgBox("Continue Load?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Return
                        End If
                    End Try
                    OnFormThread(Sub() pbT1File.Value += 1)
                Next
                OnFormThread(Sub() pbLoadDir.Value += 1)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after success, error or an early Return alike.
            Wizard1.NextEnabled = True
            OnFormThread(Sub() btnLoad.Enabled = True)
            OnFormThread(Sub() Label1.Text = "Done")
        End Try
    End Sub
#End Region

#Region "FIPS"
    Private Sub btnFips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFips.Click
        Wizard1.NextEnabled = False
        btnFips.Enabled = False
        fipsThread = New Thread(AddressOf doFIPS)
        fipsThread.Start()
    End Sub
    Private fipsThread As Thread
    ''' <summary>
    ''' Downloads the FIPS archive once as TempFolder\fips.zip, extracts the entries matching txt
    ''' into TempFolder, then bulk-loads the file named by vars("fipsfile") into FIPS55 using
    ''' fips55.txt. Each stage has its own Try, so a failure shows a message and the next stage is
    ''' still attempted.
    ''' </summary>
    Private Sub doFIPS()
        TempFolder = vars("tempfolder").Trim
        If Not TempFolder.EndsWith("\") Then TempFolder &= "\"
        Try
            OnFormThread(Sub() lblFIPS.Text = "Downloading FIPS Data")
            Try
                ' An existing fips.zip is reused instead of being downloaded again.
                If Not File.Exists(TempFolder + "fips.zip") Then
                    Dim wc As New System.Net.WebClient
                    wc.DownloadFile("http://geonames.usgs.gov/fips55/All_fips55.zip", TempFolder + "fips.zip")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            OnFormThread(Sub() lblFIPS.Text = "Extracting FIPS Data")
            Try
                Dim f As New FastZip
                f.ExtractZip(TempFolder + "fips.zip", TempFolder, "txt")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            OnFormThread(Sub() lblFIPS.Text = "Loading FIPS Data")
            Try
                Dim FormatFIPS As String = appdir + "fips55.txt"

                Dim p As New Diagnostics.Process
                p.StartInfo.UseShellExecute = True
                p.StartInfo.FileName = vars("bcppath").Trim
                p.StartInfo.Arguments = tboxDB.Text.Trim + "..FIPS55 in """ + TempFolder & vars("fipsfile") & """ -f""" & FormatFIPS & """ -S" & tboxServer.Text.Trim & " -U" & tboxUser.Text.Trim & " -P" & tboxPass.Text.Trim & " -m250000"
                p.StartInfo.CreateNoWindow = True
                p.Start()
                p.WaitForExit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            OnFormThread(Sub() lblFIPS.Text = "Finished")
        Catch ex As Exception
            MsgBox(ex.Message)
            Wizard1.NextEnabled = True
            OnFormThread(Sub() btnFips.Enabled = True)
        End Try
        Wizard1.NextEnabled = True
        OnFormThread(Sub() btnFips.Enabled = True)
    End Sub
#End Region

#Region "Indexing"
    Private idxThread As Thread
    Private Sub btnIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndex.Click
        idxThread = New Thread(AddressOf idx)
        idxThread.Start()
    End Sub
    ''' <summary>
    ''' Runs indices.txt from appdir through osql, located the same way as in the schema step.
    ''' Label2 changes only after osql exits.
    ''' </summary>
    Private Sub idx()
        Dim args As String = "-S" & tboxServer.Text.Trim & " -U" & tboxUser.Text.Trim & " -P" & tboxPass.Text.Trim & " -d" & tboxDB.Text.Trim & " -i""" + appdir + "indices.txt" + """"

        Dim P As New System.Diagnostics.Process
        P.StartInfo.FileName = tboxBCP.Text.Replace("bcp.exe", "osql.exe")
        P.StartInfo.Arguments = args
        P.Start()
        P.WaitForExit()

        OnFormThread(Sub() Label2.Text = "Done")
    End Sub
#End Region

    ''' <summary>
    ''' Settings must be loaded before any wizard page handler reads vars.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadVars()
    End Sub

    ''' <summary>
    ''' Aborts each worker thread still alive. Each check has its own Try, so a failure on one does
    ''' not skip the rest, and threads never started are Nothing and skipped.
    ''' </summary>
    Private Sub Main_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try
            If Not downThread Is Nothing Then
                If downThread.IsAlive Then
                    downThread.Abort()
                    downThread = Nothing
                End If
            End If
        Catch ex As Exception

        End Try


        Try


            If Not exThread Is Nothing Then
                If exThread.IsAlive Then
                    exThread.Abort()
                    exThread = Nothing
                End If
            End If
        Catch ex As Exception

        End Try

        Try


            If Not fipsThread Is Nothing Then
                If fipsThread.IsAlive Then
                    fipsThread.Abort()
                    fipsThread = Nothing
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            If Not idxThread Is Nothing Then
                If idxThread.IsAlive Then
                    idxThread.Abort()
                    idxThread = Nothing
                End If
            End If
        Catch ex As Exception

        End Try

        Try

            If Not loadThread Is Nothing Then
                If loadThread.IsAlive Then
                    loadThread.Abort()
                    loadThread = Nothing
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Entering the connection page from either direction disables Next, so a connection test must
    ''' pass each time the page is shown.
    ''' </summary>
    Private Sub DBinfo_ShowFromNext(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBinfo.ShowFromNext
        Wizard1.NextEnabled = False
    End Sub

    Private Sub DBinfo_ShowFromBack(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBinfo.ShowFromBack
        Wizard1.NextEnabled = False
    End Sub

    Private Sub CreateSchema_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CreateSchema.Paint

    End Sub

    Private Sub FIPS_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles FIPS.Paint

    End Sub
End Class
