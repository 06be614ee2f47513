Imports System.Net
Imports System.Reflection
Imports System.Threading.Tasks
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.ApplicationBlocks.Data

''' <summary>
''' Drives the wizard as a user does: Main is built and shown as the program builds it, its buttons
''' are pressed, and message boxes and dialogs are answered from another thread.
''' </summary>
Module Harness
    Public Const Conn As String = "server=localhost;database=tiger;uid=tiger;pwd=tiger"
    Public ReadOnly Repo As String = FindRepo(AppDomain.CurrentDomain.BaseDirectory)
    Public ReadOnly BcpPath As String = Path.Combine(Repo, "stubs", "bin", "bcp.exe")

    Private Function FindRepo(ByVal dir As String) As String
        Do Until Directory.Exists(Path.Combine(dir, "stubs", "site"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return dir
    End Function

    Function NewTempFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "tiger-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Lays the files that ship beside the program, with a config.ini of these settings, in the
    ''' folder main.vb reads them from (the test host's, under dotnet test), then opens the wizard.
    ''' </summary>
    Function Start(ByVal tempfolder As String, Optional ByVal bcppath As String = "") As Main
        For Each name As String In New String() {"tiger_schema.sql", "indices.txt", "tiger_MIN1.txt", "fips55.txt"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(Application.StartupPath, name), True)
        Next
        File.WriteAllText(Path.Combine(Application.StartupPath, "config.ini"), "tempfolder|" & tempfolder & vbLf & "dcon|" & vbLf & "bcppath|" & bcppath & vbLf & "dblatest|tiger_schema.sql" & vbLf & "fipsfile|All_fips55.txt" & vbLf)
        Return Open()
    End Function

    ''' <summary>
    ''' Shows a new Main with the login of stubs/start.sh typed on DBinfo. A control changed from a
    ''' worker thread then throws. Mono's MessageBox, shown from a worker, touches the main form from
    ''' there too, so the tests in which a worker shows one turn the check off.
    ''' </summary>
    Function Open() As Main
        Control.CheckForIllegalCrossThreadCalls = True
        Dim main As New Main
        main.Show()
        Application.DoEvents()
        main.tboxServer.Text = "localhost"
        main.tboxDB.Text = "tiger"
        main.tboxUser.Text = "tiger"
        main.tboxPass.Text = "tiger"
        Return main
    End Function

    Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text = text AndAlso c.Visible Then Return c
            Dim found As Button = FindButton(c, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Presses a button of the wizard's bar: "Next >", "&lt; Back", "Cancel", "Finish".</summary>
    Sub Press(ByVal main As Main, ByVal text As String)
        FindButton(main.Wizard1, text).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses Next until the page shows, testing the connection on DBinfo and elsewhere enabling
    ''' Next where a page's own step would.
    ''' </summary>
    Sub WalkTo(ByVal main As Main, ByVal page As Control)
        For i As Integer = 1 To 10
            If page.Visible Then Return
            If main.DBinfo.Visible Then
                Dim reply = Answer("OK")
                main.btnTEST.PerformClick()
                reply.Wait()
            Else
                main.Wizard1.NextEnabled = True
            End If
            Press(main, "Next >")
        Next
        Assert.True(page.Visible)
    End Sub

    ''' <summary>Keeps the form's thread running until done holds.</summary>
    Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(60)
        Do Until done()
            Assert.True(DateTime.Now < limit, "timed out")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' On another thread, answers the dialogs that come up, one for each button given, and returns
    ''' their messages.
    ''' </summary>
    Function Answer(ByVal ParamArray buttons() As String) As Task(Of String())
        Return Task.Run(Function()
                            Dim messages As New List(Of String)
                            For Each text As String In buttons
                                messages.Add(AnswerOne(text))
                            Next
                            Return messages.ToArray()
                        End Function)
    End Function

    Private Function AnswerOne(ByVal text As String) As String
        Dim limit As DateTime = DateTime.Now.AddSeconds(60)
        Do While DateTime.Now < limit
            Thread.Sleep(100)
            Try
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    Dim target As Button = If(TypeOf dialog Is Main OrElse Not dialog.Visible, Nothing, FindButton(dialog, text))
                    If target Is Nothing Then Continue For
                    Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim message As String = If(field Is Nothing, dialog.Text, CStr(field.GetValue(dialog)))
                    dialog.BeginInvoke(New MethodInvoker(AddressOf target.PerformClick))
                    Do While dialog.Visible AndAlso DateTime.Now < limit
                        Thread.Sleep(50)
                    Loop
                    Return message
                Next
            Catch ex As InvalidOperationException
                ' the list of forms changed while it was read
            End Try
        Loop
        Return Nothing
    End Function

    Function Scalar(ByVal sql As String) As Object
        Return SqlHelper.ExecuteScalar(Conn, CommandType.Text, sql)
    End Function

    ''' <summary>Runs the shipped schema script with the osql stand-in.</summary>
    Sub InstallSchema()
        Dim osql As Process = Process.Start(Path.Combine(Repo, "stubs", "bin", "osql.exe"), "-Slocalhost -Utiger -Ptiger -dtiger -i""" & Path.Combine(Application.StartupPath, "tiger_schema.sql") & """")
        osql.WaitForExit()
    End Sub

    ''' <summary>Copies a county zip of the sample site into FOLDER/STATE/, extracted when asked.</summary>
    Sub CopySample(ByVal folder As String, ByVal state As String, ByVal zip As String, Optional ByVal extract As Boolean = False)
        Dim source As String = Path.Combine(Repo, "stubs", "site", "www2.census.gov", "geo", "tiger", "tiger2004fe", state, zip)
        Dim target As String = Path.Combine(folder, state)
        Directory.CreateDirectory(target)
        If extract Then
            Call New FastZip().ExtractZip(source, target, "")
        Else
            File.Copy(source, Path.Combine(target, zip))
        End If
    End Sub

    ''' <summary>Points the program's web requests at a proxy on a free port of this machine.</summary>
    Function UseFreeProxyPort() As Integer
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Return port
    End Function

    ''' <summary>Starts the web stand-in on the sample site as the program's proxy.</summary>
    Function StartWeb() As Process
        Dim port As Integer = UseFreeProxyPort()
        Dim web As Process = Process.Start(Path.Combine(Repo, "stubs", "bin", "web.exe"), port & " """ & Path.Combine(Repo, "stubs", "site") & """")
        For i As Integer = 1 To 100
            Try
                Call New Sockets.TcpClient("127.0.0.1", port).Close()
                Exit For
            Catch ex As Sockets.SocketException
                Thread.Sleep(100)
            End Try
        Next
        Return web
    End Function
End Module
