Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' The jobs that hand their work to programs outside Form1: the SMTP and FTP servers that tests/run
''' starts (FF_SMTP_PORT, FF_SMTP_LOG, FF_FTP_PORT, FF_FTP_DIR, FF_FTP_USER, FF_FTP_PASS) and the
''' stand-ins in stubs/ for Notepad, Explorer and the browser, which append what they print to
''' the file named by FF_STUB_LOG.
''' </summary>
Public Class OutsideTests
    ''' <summary>
    ''' The address each of the three website buttons is expected to hand to the browser command;
    ''' the test below requires it to appear three times in one log.
    ''' </summary>
    Private Const WebSite As String = "http://www.filefilter.example/FileFilter.php"

    ''' <summary>
    ''' Fails the calling test at once, with a message naming the variable, when it is missing or
    ''' empty, so no test goes on with a null port, folder or credential.
    ''' </summary>
    Private Shared Function Env(ByVal name As String) As String
        Dim v = Environment.GetEnvironmentVariable(name)
        Assert.False(String.IsNullOrEmpty(v), name & " is not set (tests/run sets it)")
        Return v
    End Function

    ''' <summary>A fresh FF_STUB_LOG for the stand-ins this test starts.</summary>
    Private Shared Function StubLog() As String
        ' A new random name per call keeps each test's log apart, so text written by an earlier
        ' test can never satisfy WaitFor here. Setting the variable in this process lets programs
        ' started afterwards inherit it.
        Dim log = Path.Combine(WorkFolder, "stubs-" & Guid.NewGuid().ToString("N") & ".log")
        Environment.SetEnvironmentVariable("FF_STUB_LOG", log)
        Return log
    End Function

    ''' <summary>Waits (up to 10 s) until the file holds the text the given number of times; returns the file's text.</summary>
    Private Shared Function WaitFor(ByVal file As String, ByVal text As String, Optional ByVal times As Integer = 1) As String
        ' Keeps the last text read so that the failure message can show what the file held when
        ' time ran out.
        Dim content = ""
        ' A hundred polls 100 ms apart make the 10-second limit; the programs run beside the test,
        ' so their output can land after the click returns.
        For i = 1 To 100
            If IO.File.Exists(file) Then
                content = IO.File.ReadAllText(file)
                ' Counts occurrences by how much the content shrinks when every one is removed: a
                ' 20-character text found 3 times removes 60 characters, and 60 \ 20 = 3. Matches
                ' are counted without overlap, and the text must not be empty because its length
                ' is the divisor.
                If (content.Length - content.Replace(text, "").Length) \ text.Length >= times Then Return content
            End If
            Thread.Sleep(100)
        Next
        ' Assert.Fail throws, so the Return after it is never reached.
        Assert.Fail("'" & text & "' x" & times & " not seen in " & file & ":" & vbLf & content)
        Return content
    End Function

    ''' <summary>The message the SMTP server printed whose subject holds the given mark.</summary>
    Private Shared Function Received(ByVal mark As String) As String
        ' Blocks until a subject line carrying the mark has reached the server's log.
        Dim log = WaitFor(Env("FF_SMTP_LOG"), "Subject: " & mark)
        ' Locates the first subject line with the mark, then searches backward from it for the
        ' nearest "MESSAGE FOLLOWS", which is where the message holding that subject begins.
        Dim start = log.LastIndexOf("MESSAGE FOLLOWS", log.IndexOf("Subject: " & mark))
        ' Cuts from that start up to the next "END MESSAGE", so the result holds the headers and
        ' body of one message without the end marker.
        Return log.Substring(start, log.IndexOf("END MESSAGE", start) - start)
    End Function

    ''' <summary>
    ''' Points the form at the local SMTP server named by the environment, with SSL off and fixed
    ''' credentials; the settings test reads these same five values back from a second form.
    ''' </summary>
    Private Shared Sub SetSmtp(ByVal f As Form1)
        f.TextBox_Settings_Email_SMTPHost.Text = "127.0.0.1"
        f.TextBox_Settings_Email_PortNumber.Text = Env("FF_SMTP_PORT")
        f.ComboBox_Settings_Email_EnableSSL.Text = "False"
        f.TextBox_Settings_Email_UserName.Text = "mailer"
        f.TextBox_Settings_Email_Password.Text = "pa55"
    End Sub

    ''' <summary>
    ''' Fills the FTP boxes from the environment and turns on connection logging into ftp.log in the
    ''' session folder, which the FTP tests read to judge each transfer.
    ''' </summary>
    Private Shared Sub SetFtp(ByVal f As Form1)
        f.TextBox_FTP_URL.Text = "127.0.0.1:" & Env("FF_FTP_PORT")
        f.TextBox_FTP_User.Text = Env("FF_FTP_USER")
        f.TextBox_FTP_Password.Text = Env("FF_FTP_PASS")
        f.CheckBox_FTP_Log_Connection_Transaction.Checked = True
        f.ComboBox_FTP_Output_to_file.Text = SessionFile(f, "ftp.log")
    End Sub

    ''' <summary>A new folder on the FTP server, named for the form's session folder.</summary>
    Private Shared Function RemoteFolder(ByVal f As Form1, ByVal name As String) As String
        ' The folder name is the given prefix followed by gv_folder with backslashes turned into
        ' underscores, so it stays a single path segment directly under FF_FTP_DIR; the tests then
        ' name it on the form by Path.GetFileName, relative to the server's root.
        Dim remote = Path.Combine(Env("FF_FTP_DIR"), name & GetField(f, "gv_folder").ToString().Replace("\", "_"))
        Directory.CreateDirectory(remote)
        Return remote
    End Function

    ''' <summary>An unprepared form (the move needs no session folder) set to copy the source into the folder and delete it, with no e-mail.</summary>
    Private Shared Function Mover(ByVal source As String, ByVal dest As String) As Form1
        Dim f = NewForm(False)
        ' Copy and Delete source ticked together make the move; age and size limits keep the
        ' form's own values unless a test sets them.
        f.CheckBox_Copy_File.Checked = True
        f.CheckBox_Delete_Source_File.Checked = True
        f.ComboBox_Source_File.Text = source
        f.ComboBox_Destination_File.Text = dest
        Return f
    End Function

    <Fact>
    Public Sub View_file_and_a_double_clicked_result_line_open_Notepad_or_Explorer()
        Dim f = NewForm()
        Dim log = StubLog()
        ' The space in the file name checks that the full path, space included, comes through in
        ' the printed command.
        Dim viewed = Path.Combine(NewFolder("view"), "a b.txt")
        File.WriteAllText(viewed, "text of a b")
        f.ComboBox_File_Name.Text = viewed
        Click(f.Button_View_File)
        ' The expected entry is the command line followed by the file's content, so it checks both
        ' the program chosen and the file it was given.
        WaitFor(log, "Notepad.exe " & viewed & vbLf & "text of a b")

        ' A result line naming a file (here one of the working area) opens in Notepad, one naming a folder in Explorer.
        File.WriteAllText(SessionFile(f, "found.txt"), "found text")
        ' Item 0 names a file and item 1 a folder, so the two double-clicks below cover both
        ' branches of the handler.
        f.ListBox_Results.Items.AddRange({SessionFile(f, "found.txt"), Path.GetDirectoryName(viewed)})
        f.ListBox_Results.SelectedIndex = 0
        ' The double-click is raised through the control's OnDoubleClick, and the handler acts on
        ' the line selected just above.
        Raise(f.ListBox_Results, "OnDoubleClick")
        WaitFor(log, "Notepad.exe " & SessionFile(f, "found.txt") & vbLf & "found text")
        f.ListBox_Results.SelectedIndex = 1
        Raise(f.ListBox_Results, "OnDoubleClick")
        ' For a folder the expected output after the command is the folder's content, here the one
        ' file written into it.
        WaitFor(log, "Explorer.exe " & Path.GetDirectoryName(viewed) & vbLf & "a b.txt")
    End Sub

    <Fact>
    Public Sub View_folder_and_Macros_Explore_open_Explorer_with_the_folder()
        Dim f = NewForm()
        Dim log = StubLog()
        ' The session folder is the program's fixed root joined with gv_folder; a file is put
        ' inside so the listing has something to show.
        Dim folder = "C:\FileFilter\" & GetField(f, "gv_folder")
        File.WriteAllText(Path.Combine(folder, "inside.txt"), "x")
        File.WriteAllText(SessionFile(f, "r.txt"), "r")
        f.ListBox_Results.Items.Add(SessionFile(f, "r.txt"))
        f.ListBox_Results.SelectedIndex = 0
        Click(f.Button_View_Highlighted_File)
        ' WaitFor matches case by case through String.Replace, so the lowercase "explorer.exe"
        ' here and the capitalised name elsewhere each follow the exact text that button's command
        ' prints.
        WaitFor(log, "explorer.exe " & folder & vbLf & "inside.txt")

        Click(f.ExploreToolStripMenuItem)
        ' The expectation ends at the line break, so it matches whatever the Macros folder holds.
        WaitFor(log, "Explorer.exe C:\FileFilter\Macros" & vbLf)
    End Sub

    <Fact>
    Public Sub Buy_licence_the_logo_and_the_download_button_open_the_website()
        Dim f = NewForm()
        Dim log = StubLog()
        Click(f.Button_GoToWebSite)
        Click(f.PictureBox_PelriLioLogo)
        Click(f.Button_MediaFire_Download)
        ' Each of the three clicks must print its own browser line; asking for three occurrences
        ' in the same log makes each button count.
        WaitFor(log, "xdg-open " & WebSite & vbLf, 3)
    End Sub

    <Fact>
    Public Sub Email_settings_are_saved_loaded_back_and_sent_a_test_message()
        Dim f = NewForm()
        SetSmtp(f)
        ' The saved settings are only checked through a second form, so loading, not the first
        ' form's memory, has to bring them back.
        Click(f.Button_Settings_Email_Save)
        Try
            Dim g = NewForm()
            Run(g, "Settings_Load_Email_Settings")
            ' The two arrays are compared element by element, in the order host, port, SSL, user
            ' name, password.
            Assert.Equal({"127.0.0.1", Env("FF_SMTP_PORT"), "False", "mailer", "pa55"},
                         {g.TextBox_Settings_Email_SMTPHost.Text, g.TextBox_Settings_Email_PortNumber.Text, g.ComboBox_Settings_Email_EnableSSL.Text, g.TextBox_Settings_Email_UserName.Text, g.TextBox_Settings_Email_Password.Text})

            ' No recipient: nothing is sent. A recipient: the test message reaches the server.
            Dim before = File.ReadAllText(Env("FF_SMTP_LOG"))
            Click(g.Button_Settings_Email_Test)
            ' Unchanged log text shows that a test click with no recipient sent nothing.
            Assert.Equal(before, File.ReadAllText(Env("FF_SMTP_LOG")))
            g.TextBox_Settings_Email_To.Text = "tester@test.example"
            Click(g.Button_Settings_Email_Test)
            Dim mail = Received("This is a test email from CyreRia")
            Assert.Contains("To: tester@test.example", mail)
            Assert.Contains("This email was sent at", mail)
        Finally
            ' Runs even when an assertion failed; passing False means an absent key raises no
            ' error.
            Registry.CurrentUser.DeleteSubKeyTree("Software\BRIVOVIA\EM", False)
        End Try
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Move_file_sends_the_email_with_the_file_copies_it_and_deletes_the_source()
        ' Unprepared: the move needs no session folder.
        Dim f = NewForm(False)
        ' The user's folders as a Windows user names them, the form the program joins with "\".
        Dim source = UserFolder("move") & "\report.txt"
        Dim dest = UserFolder("moved")
        File.WriteAllText(source, "report body")
        ' An hour old, well past the 10-minute limit set below, so the first click moves the file.
        File.SetLastWriteTime(source, Date.Now.AddHours(-1))
        ' A GUID in the subject makes this message findable in the log the server shares with
        ' other tests.
        Dim mark = "Moved " & Guid.NewGuid().ToString("N")
        SetSmtp(f)
        f.CheckBox_Send_An_Email.Checked = True
        f.CheckBox_Email_Attach_Source_File.Checked = True
        f.CheckBox_Copy_File.Checked = True
        f.CheckBox_Delete_Source_File.Checked = True
        f.NumericUpDown_Email_Minutes.Value = 10
        f.ComboBox_Source_File.Text = source
        f.ComboBox_Destination_File.Text = dest
        f.ComboBox_Email_From.Text = "filefilter@test.example"
        f.ComboBox_Email_To.Text = "one@test.example;two@test.example"
        f.ComboBox_Email_CC.Text = "cc@test.example"
        ' <ActualFileSizeBytes> is expected to become 11, the byte length of "report body", as
        ' checked below.
        f.ComboBox_Email_Subject.Text = mark & " <ActualFileSizeBytes> bytes"
        f.TextBox_Email_Message.Text = "File <SourceFile> is older than <FileOlderThanMins> minutes"
        Click(f.Button_Move_Email)

        Dim mail = Received(mark)
        Assert.Contains("Subject: " & mark & " 11 bytes", mail)
        ' The semicolon-separated To box is expected to come out as one comma-separated header.
        Assert.Contains("To: one@test.example, two@test.example", mail)
        Assert.Contains("Cc: cc@test.example", mail)
        Assert.Contains("File " & source & " is older than 10 minutes", mail)
        Assert.Contains("name=report.txt", mail)
        ' The attachment travels base64-encoded, so the check looks for the encoding of the body
        ' text rather than the text itself.
        Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("report body")), mail)
        ' The destination names a folder, and the copied file keeps its own name inside it.
        Assert.Equal("report body", File.ReadAllText(dest & "\report.txt"))
        Assert.False(File.Exists(source))

        ' A file younger than the age limit is neither copied nor deleted, nor e-mailed.
        File.WriteAllText(source, "new")
        f.ComboBox_Email_Subject.Text = "Young " & mark
        Click(f.Button_Move_Email)
        Assert.True(File.Exists(source))
        Assert.Equal("report body", File.ReadAllText(dest & "\report.txt"))
        File.SetLastWriteTime(source, Date.Now.AddHours(-1))
        f.ComboBox_Email_Subject.Text = "Aged " & mark
        Click(f.Button_Move_Email)
        ' Waiting for the later message first gives anything sent for the young file time to
        ' arrive before its absence is checked.
        Received("Aged " & mark)
        Assert.DoesNotContain("Subject: Young " & mark, File.ReadAllText(Env("FF_SMTP_LOG")))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Move_file_waits_for_its_required_associated_file()
        Dim folder = UserFolder("assoc")
        Dim dest = UserFolder("assocmoved")
        File.WriteAllText(folder & "\data.txt", "data")
        Dim f = Mover(folder & "\data.txt", dest)
        ' The source is held back while this second file is absent, even though the source itself
        ' qualifies.
        f.ComboBox_Required_Associated_File.Text = folder & "\data.ok"
        Click(f.Button_Move_Email)
        Assert.True(File.Exists(folder & "\data.txt"))
        Assert.False(File.Exists(dest & "\data.txt"))
        ' An empty file is enough; only its existence is required.
        File.WriteAllText(folder & "\data.ok", "")
        Click(f.Button_Move_Email)
        Assert.False(File.Exists(folder & "\data.txt"))
        Assert.Equal("data", File.ReadAllText(dest & "\data.txt"))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Move_file_keeps_the_source_when_the_copy_fails()
        Dim source = UserFolder("unmoved") & "\data.txt"
        ' The destination path is then written as a file, so creating a folder there fails.
        Dim dest = UserFolder("blocked") & "\to"
        File.WriteAllText(source, "data")
        ' A file stands where the destination folder would be made.
        File.WriteAllText(dest, "")
        Click(Mover(source, dest).Button_Move_Email)
        ' The failed copy must leave the source in place with its content.
        Assert.Equal("data", File.ReadAllText(source))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Move_file_needs_both_the_age_and_the_minimum_size()
        Dim source = UserFolder("aged") & "\file.txt"
        Dim dest = UserFolder("agedmoved")
        ' The text is 29 bytes, above the minimum of 10 set below, so only its age stops the first
        ' move.
        File.WriteAllText(source, "twenty-nine bytes of content.")
        Dim f = Mover(source, dest)
        f.NumericUpDown_Email_Hours.Value = 1
        f.NumericUpDown_Minimum_Byte_Size.Value = 10
        Click(f.Button_Move_Email)
        Assert.True(File.Exists(source))
        ' Old enough but below the minimum: still kept.
        File.WriteAllText(source, "tiny")
        File.SetLastWriteTime(source, Date.Now.AddHours(-2))
        Click(f.Button_Move_Email)
        Assert.True(File.Exists(source))
        Assert.False(File.Exists(dest & "\file.txt"))
        File.WriteAllText(source, "twenty-nine bytes of content.")
        File.SetLastWriteTime(source, Date.Now.AddHours(-2))
        ' Both limits are now met, so the file leaves the source folder for the destination.
        Click(f.Button_Move_Email)
        Assert.False(File.Exists(source))
        Assert.True(File.Exists(dest & "\file.txt"))
    End Sub

    <Fact>
    Public Sub FTP_downloads_and_uploads_in_either_direction_and_writes_the_log()
        Dim f = NewForm()
        Dim remote = RemoteFolder(f, "in")
        File.WriteAllText(Path.Combine(remote, "get.txt"), "from the server")
        SetFtp(f)
        ' Names the file relative to the server's root, with the remote folder as its first
        ' segment.
        f.ComboBox_FTP_File.Text = Path.GetFileName(remote) & "\get.txt"
        ' In download mode this box names a local folder; the file arrives inside it under its
        ' remote name.
        f.ComboBox_Copy_FTP_File_To.Text = SessionFile(f, "got")
        Assert.Equal("Data direction = Download", f.Button_FTP_Download_Upload.Text)
        Click(f.Button_FTP_Connect)
        Assert.Equal("from the server", File.ReadAllText(SessionFile(f, "got\get.txt")))
        Dim log = File.ReadAllText(SessionFile(f, "ftp.log"))
        Assert.Contains("** FTP Process started", log)
        Assert.Contains("File Name: get.txt", log)
        ' The log writes the direction word and a CRLF right before the result line, so this one
        ' check ties the result to the direction.
        Assert.Contains("Download " & vbCrLf & "** SUCCESSFUL **", log)

        Click(f.Button_FTP_Download_Upload)
        Assert.Equal("Data direction = Upload", f.Button_FTP_Download_Upload.Text)
        File.WriteAllText(SessionFile(f, "put.txt"), "to the server")
        ' In upload mode the roles swap: the FTP file box names the remote folder and the copy box
        ' the local file.
        f.ComboBox_FTP_File.Text = Path.GetFileName(remote)
        f.ComboBox_Copy_FTP_File_To.Text = SessionFile(f, "put.txt")
        Click(f.Button_FTP_Connect)
        Assert.Equal("to the server", File.ReadAllText(Path.Combine(remote, "put.txt")))
        Assert.Contains("Upload " & vbCrLf & "** SUCCESSFUL **", File.ReadAllText(SessionFile(f, "ftp.log")))

        ' A refused login is logged as failed; the toggle turns back to Download.
        File.Delete(Path.Combine(remote, "put.txt"))
        ' A wrong password makes the server refuse the login, which the log must record as a
        ' failed upload with no file arriving.
        f.TextBox_FTP_Password.Text = "wrong"
        Click(f.Button_FTP_Connect)
        Assert.Contains("Upload " & vbCrLf & "** FAILED **", File.ReadAllText(SessionFile(f, "ftp.log")))
        Assert.False(File.Exists(Path.Combine(remote, "put.txt")))
        ' Clicking the toggle again swaps the direction back from Upload.
        Click(f.Button_FTP_Download_Upload)
        Assert.Equal("Data direction = Download", f.Button_FTP_Download_Upload.Text)
    End Sub

    <Fact>
    Public Sub FTP_add_to_list_then_list_mode_runs_each_entry()
        Dim f = NewForm()
        Dim remote = RemoteFolder(f, "list")
        File.WriteAllText(Path.Combine(remote, "one.txt"), "one")
        File.WriteAllText(SessionFile(f, "two.txt"), "two")
        SetFtp(f)
        ' With the list box ticked, Add to list appends the current boxes as one line of the list
        ' file.
        f.CheckBox_FTP_Use_List.Checked = True
        f.ComboBox_FTP_File_List.Text = SessionFile(f, "list.csv")
        f.ComboBox_FTP_Output_to_file.Text = SessionFile(f, "list.log")
        f.ComboBox_FTP_File.Text = Path.GetFileName(remote) & "\one.txt"
        f.ComboBox_Copy_FTP_File_To.Text = SessionFile(f, "down")
        ' Answering clicks OK on the confirmation and returns the texts shown, so exactly one
        ' message is expected.
        Dim shown = Answering(DialogResult.OK, Sub() Click(f.Button_FTP_Add_To_List))
        Assert.Equal({"Add to FTP Check List: Item added to FTP list"}, shown)
        Click(f.Button_FTP_Download_Upload)
        f.ComboBox_FTP_File.Text = Path.GetFileName(remote)
        f.ComboBox_Copy_FTP_File_To.Text = SessionFile(f, "two.txt")
        Answering(DialogResult.OK, Sub() Click(f.Button_FTP_Add_To_List))
        Dim entries = File.ReadAllLines(SessionFile(f, "list.csv"))
        Assert.Equal(2, entries.Length)
        ' An entry holds eight comma-separated fields: server, user, password, remote path, two
        ' fields at the values the test leaves untouched, direction and local path.
        Assert.Equal(f.TextBox_FTP_URL.Text & "," & Env("FF_FTP_USER") & "," & Env("FF_FTP_PASS") & "," & Path.GetFileName(remote) & "\one.txt,0,,Download," & SessionFile(f, "down"), entries(0))
        Assert.EndsWith(",Upload," & SessionFile(f, "two.txt"), entries(1))

        ' List mode takes the entries, not the boxes.
        f.TextBox_FTP_URL.Text = ""
        Click(f.Button_FTP_Connect)
        Assert.Equal("one", File.ReadAllText(SessionFile(f, "down\one.txt")))
        Assert.Equal("two", File.ReadAllText(Path.Combine(remote, "two.txt")))
        Dim log = File.ReadAllText(SessionFile(f, "list.log"))
        ' Splitting by the end marker gives one more part than there are markers, so two entries
        ' should log two ended processes.
        Assert.Equal(2, log.Split({"** FTP Process ended"}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact>
    Public Sub FTP_upload_waits_for_its_required_associated_file()
        Dim f = NewForm()
        Dim remote = RemoteFolder(f, "up")
        SetFtp(f)
        ' Switches to upload before the boxes are filled, so they take their upload roles.
        Click(f.Button_FTP_Download_Upload)
        File.WriteAllText(SessionFile(f, "put2.txt"), "to the server")
        f.ComboBox_FTP_File.Text = Path.GetFileName(remote)
        f.ComboBox_Copy_FTP_File_To.Text = SessionFile(f, "put2.txt")
        f.ComboBox_FTP_Required_Associated_File.Text = SessionFile(f, "put.ok")
        Click(f.Button_FTP_Connect)
        ' The associated file does not exist yet, so nothing may reach the server.
        Assert.False(File.Exists(Path.Combine(remote, "put2.txt")))
        ' An empty associated file is there all the same.
        File.WriteAllText(SessionFile(f, "put.ok"), "")
        Click(f.Button_FTP_Connect)
        Assert.Equal("to the server", File.ReadAllText(Path.Combine(remote, "put2.txt")))
    End Sub

    <Fact>
    Public Sub FTP_download_keeps_to_the_minimum_size()
        Dim f = NewForm()
        ' Nothing leaves the server address set by SetFtp unchanged.
        Downloads_only_the_large_file(f, RemoteFolder(f, "min"), Nothing)
    End Sub

    ''' <summary>Downloads a 12-byte and a 200-byte file with a minimum size of 100 (from the given server address, if any).</summary>
    Private Sub Downloads_only_the_large_file(ByVal f As Form1, ByVal remote As String, ByVal url As String)
        ' "twelve bytes" is 12 bytes and the other file 200, on either side of the minimum of 100.
        File.WriteAllText(Path.Combine(remote, "small.txt"), "twelve bytes")
        File.WriteAllText(Path.Combine(remote, "large.txt"), New String("x"c, 200))
        SetFtp(f)
        If url IsNot Nothing Then f.TextBox_FTP_URL.Text = url
        f.NumericUpDown_FTP_Minimum_file_size.Value = 100
        f.ComboBox_Copy_FTP_File_To.Text = SessionFile(f, "got")
        f.ComboBox_FTP_File.Text = Path.GetFileName(remote) & "\small.txt"
        Click(f.Button_FTP_Connect)
        ' The 12-byte file is below the minimum, so the download must be skipped.
        Assert.False(File.Exists(SessionFile(f, "got\small.txt")))
        f.ComboBox_FTP_File.Text = Path.GetFileName(remote) & "\large.txt"
        Click(f.Button_FTP_Connect)
        Assert.Equal(New String("x"c, 200), File.ReadAllText(SessionFile(f, "got\large.txt")))
    End Sub

    <Fact>
    Public Sub FTP_download_keeps_to_the_minimum_size_on_a_server_without_SIZE()
        Dim f = NewForm()
        ' pyftpdlib as it comes answers no SIZE in ASCII mode, so the size comes from its listing.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Binding port 0 lets the system pick a free port; the listener is stopped at once so the
        ' server can take that port.
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        ' RedirectStandardError keeps the server's messages out of the test output.
        Using server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & port & " -u " & Env("FF_FTP_USER") & " -P " & Env("FF_FTP_PASS") & " -d " & Env("FF_FTP_DIR")) With {.UseShellExecute = False, .RedirectStandardError = True})
            Try
                ' Polls up to 100 times, 100 ms apart, until a connection succeeds; a
                ' SocketException means the server is not listening yet.
                For i = 1 To 100
                    Try
                        Using New Net.Sockets.TcpClient("127.0.0.1", port)
                        End Using
                        Exit For
                    Catch ex As Net.Sockets.SocketException
                        Thread.Sleep(100)
                    End Try
                Next
                Downloads_only_the_large_file(f, RemoteFolder(f, "nosize"), "127.0.0.1:" & port)
            Finally
                ' Killing the server in Finally stops it even when an assertion failed; Using then
                ' disposes the Process object.
                server.Kill()
            End Try
        End Using
    End Sub

End Class
