Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test a job of the wizard, each through Main as the program builds it. They need the stand-ins'
''' PostgreSQL (stubs/start.sh) and a display.
''' </summary>
Public Class WizardTests

    ''' <summary>
    ''' Next starts off on DBinfo and is forced on here. After stepping to CreateSchema and back,
    ''' DBinfo is expected to turn Next off again. Finish and Cancel must both hide the form.
    ''' </summary>
    <Fact>
    Public Sub WalksThePagesSettingNextAndCloses()
        Dim main As Main = Start(NewTempFolder())
        Assert.True(main.Intro.Visible)
        Assert.False(FindButton(main.Wizard1, "< Back").Enabled)
        WalkTo(main, main.DBinfo)
        Assert.False(main.Wizard1.NextEnabled)
        main.Wizard1.NextEnabled = True
        Press(main, "Next >")
        Assert.True(main.CreateSchema.Visible)
        Press(main, "< Back")
        Assert.True(main.DBinfo.Visible)
        Assert.False(main.Wizard1.NextEnabled)
        WalkTo(main, main.Finished)
        Press(main, "Finish")
        Assert.False(main.Visible)

        ' Open reuses the config.ini that Start wrote, so the second Main runs on the same
        ' settings.
        main = Open()
        Press(main, "Cancel")
        Assert.False(main.Visible)
    End Sub

    <Fact>
    Public Sub DownloadFolderIsSavedAndShownNextTime()
        Dim chosen As String = NewTempFolder()
        ' An empty tempfolder setting means TempPath is expected to open with Next off until a
        ' folder is chosen.
        Dim main As Main = Start("")
        WalkTo(main, main.TempPath)
        Assert.False(main.Wizard1.NextEnabled)
        ' SelectedPath is set before the click, so once the dialog is answered OK the chosen
        ' folder is the one the test later checks.
        main.fbd.SelectedPath = chosen
        Dim reply = Answer("OK")
        main.Button1.PerformClick()
        reply.Wait()
        Press(main, "Next >")
        main.Close()
        ' The saved line is checked only after the form is closed, in the tempfolder|PATH form
        ' that Start writes.
        Assert.Contains("tempfolder|" & chosen, File.ReadAllLines(Path.Combine(Application.StartupPath, "config.ini")))

        main = Open()
        WalkTo(main, main.TempPath)
        Assert.Equal(chosen, main.lblPath.Text)
        Assert.True(main.Wizard1.NextEnabled)
        main.Close()

        ' A saved folder that no longer exists is expected to show as an empty path, with Next
        ' off.
        main = Start(Path.Combine(chosen, "gone"))
        WalkTo(main, main.TempPath)
        Assert.Equal("", main.lblPath.Text)
        Assert.False(main.Wizard1.NextEnabled)
        main.Close()
    End Sub

    <Fact>
    Public Sub DownloadSavesEachZipOnceAndReportsAnError()
        ' Both downloads share this folder, so the second run can show that a zip already present
        ' is not fetched again.
        Dim folder As String = NewTempFolder()
        Dim web As Process = StartWeb()
        Try
            ' Each run builds a fresh Main from the same config, starts the download and pumps the
            ' form's thread until the status label reads Downloads Complete.
            Dim download = Function() As Main
                               Dim main As Main = Start(folder)
                               WalkTo(main, main.Download)
                               main.Button2.PerformClick()
                               WaitFor(Function() main.lblState.Text = "Downloads Complete")
                               main.Close()
                               Return main
                           End Function
            Assert.True(download().Wizard1.NextEnabled)
            For Each zip As String In New String() {"AL/tgr01001.zip", "AL/tgr01003.zip", "DE/tgr10001.zip"}
                Assert.True(File.Exists(Path.Combine(folder, zip)), zip)
            Next

            ' Overwriting a zip with text marks it: if the second run downloaded that zip again,
            ' the text would be gone.
            File.WriteAllText(Path.Combine(folder, "AL/tgr01001.zip"), "kept")
            download()
            Assert.Equal("kept", File.ReadAllText(Path.Combine(folder, "AL/tgr01001.zip")))
        Finally
            web.Kill()
        End Try

        UseFreeProxyPort()
        Dim failing As Main = Open()
        WalkTo(failing, failing.Download)
        ' Open has just turned the check back on, and a worker shows a message box in this run.
        Control.CheckForIllegalCrossThreadCalls = False
        Dim reply = Answer("OK")
        failing.Button2.PerformClick()
        ' The test waits for the button to come back on, since no label marks the end of a failed
        ' run.
        WaitFor(Function() failing.Button2.Enabled)
        Assert.NotEmpty(reply.Result(0))
        Assert.False(failing.Wizard1.NextEnabled)
        failing.Close()
    End Sub

    <Fact>
    Public Sub ExtractGivesTheRecordFilesBesideEachZip()
        Dim folder As String = NewTempFolder()
        CopySample(folder, "AL", "tgr01001.zip")
        CopySample(folder, "DE", "tgr10001.zip")
        ' One truncated zip beside two good ones: the single message expected must name the broken
        ' zip, yet Next still ends up on and the good zips' rt1 and rt2 files appear beside them.
        File.WriteAllText(Path.Combine(folder, "AL", "tgr01002.zip"), "cut short")
        Dim main As Main = Start(folder)
        WalkTo(main, main.Extract)
        Control.CheckForIllegalCrossThreadCalls = False
        Dim reply = Answer("OK")
        main.Button3.PerformClick()
        WaitFor(Function() main.Button3.Enabled)
        Assert.EndsWith("tgr01002.zip", reply.Result(0))
        Assert.True(main.Wizard1.NextEnabled)
        main.Close()
        For Each name As String In New String() {"AL/tgr01001.rt1", "AL/tgr01001.rt2", "DE/tgr10001.rt1", "DE/tgr10001.rt2"}
            Assert.True(File.Exists(Path.Combine(folder, name)), name)
        Next
    End Sub

    <Fact>
    Public Sub ConnectionTestFailsOnAWrongLoginAndPassesOnTheRightOne()
        Dim main As Main = Start(NewTempFolder())
        WalkTo(main, main.DBinfo)
        main.tboxPass.Text = "wrong"
        ' The reply task starts before the click because the message box blocks PerformClick until
        ' it is answered; reply.Result then waits for that thread.
        Dim reply = Answer("OK")
        main.btnTEST.PerformClick()
        Assert.StartsWith("Failure:", reply.Result(0))
        Assert.False(main.Wizard1.NextEnabled)

        main.tboxPass.Text = "tiger"
        reply = Answer("OK")
        main.btnTEST.PerformClick()
        Assert.Equal("Success!", reply.Result(0))
        Assert.True(main.Wizard1.NextEnabled)
        main.Close()
    End Sub

    <Fact>
    Public Sub InstallTablesNeedsTheStoredBcpAndCreatesTheTables()
        ' Dropping the three tables first makes the final count of 3 show that this run created
        ' them.
        SqlHelper.ExecuteNonQuery(Conn, CommandType.Text, "drop table if exists tiger_01, tiger_01_min_temp, fips55")
        ' A stored bcp path to a file that does not exist is expected to appear as empty, leaving
        ' Next off.
        Dim main As Main = Start(NewTempFolder(), Path.Combine(Repo, "missing", "bcp.exe"))
        WalkTo(main, main.CreateSchema)
        Assert.Equal("", main.tboxBCP.Text)
        Assert.False(main.Wizard1.NextEnabled)
        main.Close()

        main = Start(NewTempFolder(), BcpPath)
        WalkTo(main, main.CreateSchema)
        Assert.Equal(BcpPath, main.tboxBCP.Text)
        Assert.True(main.Wizard1.NextEnabled)
        ' Two message boxes come up in turn, and only the second, the last of the run, is checked.
        Dim reply = Answer("OK", "OK")
        main.btnCreateSchema.PerformClick()
        Assert.StartsWith("Complete", reply.Result(1))
        main.Close()
        ' count(*) is bigint in PostgreSQL, so it comes back as a Long, hence 3L.
        Assert.Equal(3L, Scalar("select count(*) from information_schema.tables where table_name in ('tiger_01', 'tiger_01_min_temp', 'fips55')"))
    End Sub

    <Fact>
    Public Sub LoadKeepsOnlyTheRecordsThatPassTheFilter()
        InstallSchema()
        ' An earlier tiger_01 row (tlid 1) and a leftover temp row (tlid 2) must both be gone
        ' afterwards: tiger_01 should hold only tlid 1001001, and the temp table nothing.
        SqlHelper.ExecuteNonQuery(Conn, CommandType.Text, "insert into tiger_01 (tlid, fename) values (@tlid, @fename)", New SqlParameter("@tlid", "1"), New SqlParameter("@fename", "Earlier"))
        SqlHelper.ExecuteNonQuery(Conn, CommandType.Text, "insert into tiger_01_min_temp (tlid, fename, cfcc, fraddl, zipl) values (@tlid, @fename, @cfcc, @fraddl, @zipl)", New SqlParameter("@tlid", "2"), New SqlParameter("@fename", "Left over"), New SqlParameter("@cfcc", "A41"), New SqlParameter("@fraddl", "1"), New SqlParameter("@zipl", "36067"))
        Dim folder As String = NewTempFolder()
        CopySample(folder, "AL", "tgr01001.zip", True)
        Dim main As Main = Start(folder, BcpPath)
        WalkTo(main, main.LoadData)
        Control.CheckForIllegalCrossThreadCalls = False
        ' The load asks one question, which is answered Yes.
        Dim reply = Answer("Yes")
        main.btnLoad.PerformClick()
        WaitFor(Function() main.btnLoad.Enabled)
        main.Close()
        Assert.Equal("1001001", Scalar("select string_agg(trim(tlid), ',') from tiger_01"))
        Assert.Equal(0L, Scalar("select count(*) from tiger_01_min_temp"))
    End Sub

    <Fact>
    Public Sub FipsStepDownloadsExtractsAndLoadsThePlaces()
        InstallSchema()
        Dim folder As String = NewTempFolder()
        Dim web As Process = StartWeb()
        Try
            Dim main As Main = Start(folder, BcpPath)
            WalkTo(main, main.FIPS)
            main.btnFips.PerformClick()
            WaitFor(Function() main.btnFips.Enabled)
            main.Close()
        Finally
            web.Kill()
        End Try
        ' The step is expected to leave both the downloaded zip and the fipsfile named in
        ' config.ini in the temp folder. It should also load three places, compared sorted by
        ' name.
        Assert.True(File.Exists(Path.Combine(folder, "fips.zip")))
        Assert.True(File.Exists(Path.Combine(folder, "All_fips55.txt")))
        Assert.Equal("Dover,Fairhope,Prattville", Scalar("select string_agg(name, ',' order by name) from fips55"))
    End Sub

    <Fact>
    Public Sub IndexingCreatesTheIndexes()
        InstallSchema()
        Dim main As Main = Start(NewTempFolder(), BcpPath)
        WalkTo(main, main.Indexing)
        main.btnIndex.PerformClick()
        WaitFor(Function() main.Label2.Text = "Done")
        main.Close()
        ' Seven indexes are expected across the two tables, and the count is again a Long.
        Assert.Equal(7L, Scalar("select count(*) from pg_indexes where tablename in ('tiger_01', 'fips55')"))
    End Sub
End Class
