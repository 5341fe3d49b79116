' Runs FTP downloads and uploads from a form. The connect button takes server, credentials, remote
' file, minimum size, associated file and direction either from the form or from each line of a
' comma-separated list file, and runs FTP_File_Check once for each set. FTP_File_Check splits the
' paths, tests the size and associated-file conditions, then either downloads every name in a
' remote listing or uploads the local file, calling FTP_Report to append templated lines to a log.
' The log path is chosen once in FTP_Connect_Click and passed down. The data direction is kept
' only as the toggle button's caption, which several methods compare against exact strings.
Imports System
Imports System.IO
Imports System.Math
Imports System.Threading.Thread
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Function ReturnRemoteFileName(ByVal v_FTP_Server, ByVal v_RemoteFolder, ByVal v_RemoteFile)

        Dim v_RemoteFileName As String

        v_RemoteFileName = "FTP://" & v_FTP_Server

        If v_RemoteFolder <> "" Then

            v_RemoteFileName = v_RemoteFileName & "/" & v_RemoteFolder

        End If

        If v_RemoteFile <> "" Then

            v_RemoteFileName = v_RemoteFileName & "/" & v_RemoteFile

        End If

        Return v_RemoteFileName

    End Function

    Private Sub CheckBox_Append_Right_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Append_Right.CheckedChanged

        If CheckBox_Append_Right.Checked Then TextBox_Append_Right.Visible = True Else TextBox_Append_Right.Visible = False

    End Sub

    ''' <summary>
    ''' The click is recorded as a macro step before it runs, so a replayed macro calls
    ''' FTP_Connect_Click directly.
    ''' </summary>
    Private Sub Button_FTP_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FTP_Connect.Click

        If gv_macro_record Then Macro_Output_Button("FTP_Connect_Click")
        FTP_Connect_Click()

    End Sub

    ''' <summary>
    ''' Picks the log file, saves the current entries into their dropdown histories, and then runs
    ''' either a single check built from the form fields or every line of the list file.
    ''' FTPWorkingOn and FTPWorkingOff bracket the whole run.
    ''' </summary>
    Private Sub FTP_Connect_Click()

        Dim v_connection_log As String
        Dim v_data_direction As String

        FTPWorkingOn()

        TextBox_FTP_Connection_Log.Text = ""

        v_data_direction = ""

        v_connection_log = ReturnCorrectFileName(ComboBox_FTP_Output_to_file.Text)
        ' If the log combo resolves to an empty name, the log goes to FileFilterFTPLog.txt on the
        ' user's desktop.
        If v_connection_log = "" Then v_connection_log = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\FileFilterFTPLog.txt"

        If CheckBox_FTP_Output_to_file_append.Checked = False Then CheckForOldFile(v_connection_log)

        ' Dropdown histories are updated only during interactive use, so automated macro play
        ' leaves them unchanged.
        If gv_Automated_Macro_Play = False Then

            If ComboBox_Copy_FTP_File_To.Text <> "" Then AddDropDownItem(ComboBox_Copy_FTP_File_To)
            If ComboBox_FTP_File_List.Text <> "" Then AddDropDownItem(ComboBox_FTP_File_List)
            If ComboBox_FTP_Output_to_file.Text <> "" Then AddDropDownItem(ComboBox_FTP_Output_to_file)
            If ComboBox_FTP_File.Text <> "" Then AddDropDownItem(ComboBox_FTP_File)
            If ComboBox_FTP_Required_Associated_File.Text <> "" Then AddDropDownItem(ComboBox_FTP_Required_Associated_File)

        End If

        If CheckBox_FTP_Use_List.Checked = False Then

            ' Any caption other than the exact download text counts as Upload.
            If Button_FTP_Download_Upload.Text = "Data direction = Download" Then v_data_direction = "Download" Else v_data_direction = "Upload"

            FTP_File_Check(TextBox_FTP_URL.Text, TextBox_FTP_User.Text, TextBox_FTP_Password.Text, ComboBox_FTP_File.Text, NumericUpDown_FTP_Minimum_file_size.Value, ComboBox_FTP_Required_Associated_File.Text, v_data_direction, ComboBox_Copy_FTP_File_To.Text, v_connection_log)

        Else

            FTP_List_Check(v_connection_log)

        End If

        ' A log that ended up empty is removed, so a run that wrote nothing leaves no file behind.
        If File.Exists(v_connection_log) Then If GetFileSize(v_connection_log) = 0 Then File.Delete(v_connection_log)

        FTPWorkingOff()

    End Sub

    ''' <summary>
    ''' Strips every leading and trailing "/" and then every leading and trailing "\". For example,
    ''' "/dir/file.txt/" becomes "dir/file.txt".
    ''' </summary>
    Private Function FTPTidyRemotePathDetails(ByVal v_RemotePathAndFile)

        Dim v_RemotePath As String

        v_RemotePath = v_RemotePathAndFile
        v_RemotePath = v_RemotePath.Trim("/")
        v_RemotePath = v_RemotePath.Trim("\")
        v_RemotePath.Replace("\", "/")

        Return v_RemotePath

    End Function


    ''' <summary>
    ''' Parameters are untyped because list-file lines pass in strings, so comparisons such as the
    ''' minimum size against 0 depend on Visual Basic's late-bound conversion. Both existence flags
    ''' and the size flag start True, so a check that is not configured never blocks the transfer.
    ''' </summary>
    Private Sub FTP_File_Check(ByVal v_FTP_Server, ByVal v_FTP_User, ByVal v_FTP_Password, ByVal v_FTP_File, ByVal v_FTP_Minimum_file_size, ByVal v_FTP_Required_Associated_File, ByVal v_data_direction, ByVal v_Copy_FTP_File_To, ByVal v_LogFile)
        Dim v_actual_file_size As Integer
        Dim v_min_size_pass As Boolean
        Dim v_file_exists As Boolean


        Dim v_path As String

        Dim v_output_data As String

        Dim v_associated_file_exists As Boolean

        v_output_data = ReturnCorrectFileName(ComboBox_FTP_Output_to_file.Text)

        v_actual_file_size = 0
        v_file_exists = True

        v_min_size_pass = True


        Dim v_initial_file_path_elements() As String
        Dim ret_local_path As String
        Dim ret_local_file As String

        Dim v_ftp_file_path_elements() As String
        Dim ret_ftp_path As String
        Dim ret_ftp_file As String

        Dim v_ftp_associated_file_path_elements() As String
        Dim ret_ftpA_path As String
        Dim ret_ftpA_file As String
        Dim v_local_path As String
        v_associated_file_exists = True

        ReDim v_initial_file_path_elements(2)
        ReDim v_ftp_file_path_elements(2)
        ReDim v_ftp_associated_file_path_elements(2)

        ' This folder is kept whenever the Copy-to path does not provide both leading path parts.
        v_local_path = "C:\Temp\"
        ret_ftp_file = ""
        ret_ftp_path = ""
        ret_ftpA_file = ""
        ret_ftpA_path = ""

        ret_local_file = ""
        ret_local_path = ""

        v_FTP_File = ReturnCorrectFileName(v_FTP_File)
        v_FTP_Required_Associated_File = ReturnCorrectFileName(v_FTP_Required_Associated_File)
        v_Copy_FTP_File_To = ReturnCorrectFileName(v_Copy_FTP_File_To)


        If v_Copy_FTP_File_To <> "" Then

            v_initial_file_path_elements = ReturnPathDetails(v_Copy_FTP_File_To)

            ' As used here, elements 0 and 1 joined together form the local folder, and element 2
            ' is the file name. If either leading part is empty, ret_local_file stays "".
            If v_initial_file_path_elements(0) <> "" And v_initial_file_path_elements(1) <> "" Then

                v_local_path = v_initial_file_path_elements(0) & v_initial_file_path_elements(1)

                ret_local_path = v_local_path
                ret_local_file = v_initial_file_path_elements(2)

            End If

        End If


        ' The remote name is trimmed before it is split, and each part is trimmed again, so
        ' neither the folder nor the file carries slashes at its ends.
        v_FTP_File = FTPTidyRemotePathDetails(v_FTP_File)

        v_ftp_file_path_elements = ReturnPathDetails(v_FTP_File)

        ret_ftp_path = FTPTidyRemotePathDetails(v_ftp_file_path_elements(1))
        ret_ftp_file = FTPTidyRemotePathDetails(v_ftp_file_path_elements(2))


        ' Without an associated file, its path parts stay "" and its existence flag stays True.
        If v_FTP_Required_Associated_File <> "" Then

            v_FTP_Required_Associated_File = FTPTidyRemotePathDetails(v_FTP_Required_Associated_File)
            v_ftp_associated_file_path_elements = ReturnPathDetails(v_FTP_Required_Associated_File)

            ret_ftpA_path = FTPTidyRemotePathDetails(v_ftp_associated_file_path_elements(1))
            ret_ftpA_file = FTPTidyRemotePathDetails(v_ftp_associated_file_path_elements(2))

        End If

        FTPLogOutput("** FTP Process started " & Now.ToString & " **", v_LogFile)

        If v_data_direction = "Download" Then

            ' The remote size is fetched only when a minimum is set. A result of -1 is treated as
            ' a missing file, and it also fails any positive minimum. For example, with a minimum
            ' of 1000 and a size of 800, the report is written but nothing is downloaded.
            If v_FTP_Minimum_file_size > 0 Then

                v_actual_file_size = FTPFileSize(v_FTP_User, v_FTP_Password, v_FTP_Server, ret_ftp_path, ret_ftp_file)
                v_min_size_pass = False

                If v_actual_file_size >= v_FTP_Minimum_file_size Then v_min_size_pass = True
                If v_actual_file_size = -1 Then v_file_exists = False
                FTP_Report(v_FTP_Server, v_FTP_User, v_FTP_Password, v_FTP_File, v_FTP_Minimum_file_size, v_FTP_Required_Associated_File, v_data_direction, v_Copy_FTP_File_To, v_actual_file_size, v_associated_file_exists, v_file_exists, v_LogFile)

            End If

            If v_FTP_Required_Associated_File <> "" Then

                v_associated_file_exists = False

                ' Existence of the associated file is checked on the server using its own folder
                ' and file parts, not those of the main file.
                v_associated_file_exists = FTPFileExists(v_FTP_User, v_FTP_Password, v_FTP_Server, ret_ftpA_path, ret_ftpA_file)

            End If

            ' A download needs both conditions. When neither a minimum nor an associated file is
            ' set, both flags are still True from initialisation.
            If v_min_size_pass And v_associated_file_exists Then

                ' So get list of files

                ' Check if the local folder exists

                If v_Copy_FTP_File_To <> "" Then

                    If Not Directory.Exists(v_local_path) Then Directory.CreateDirectory(v_local_path)

                    v_path = ""
                    ' The remote listing is written to this local file and then read back one line
                    ' at a time, with each line used as a remote file name in ret_ftp_path.
                    v_path = ReturnCorrectFileName("C:\FileFilter\%FF%\FTPFileList.txt")

                    FTPListDirectory(v_FTP_User, v_FTP_Password, v_FTP_Server, ret_ftp_path, ret_ftp_file, False, v_path)

                    If File.Exists(v_path) Then

                        Dim m_outputfile As New StreamReader(v_path)


                        ' Loop Until tests EndOfStream after each pass, so the first line is read
                        ' before the end of the file is checked.
                        Do
                            ' Now download those files

                            ret_ftp_file = m_outputfile.ReadLine

                            FTPDownloadFile(v_FTP_User, v_FTP_Password, v_FTP_Server, ret_ftp_path, ret_ftp_file, v_local_path)
                            ' One report is written per downloaded file. It reuses the size and
                            ' existence values gathered before the loop.
                            FTP_Report(v_FTP_Server, v_FTP_User, v_FTP_Password, v_FTP_File, v_FTP_Minimum_file_size, v_FTP_Required_Associated_File, v_data_direction, v_Copy_FTP_File_To, v_actual_file_size, v_associated_file_exists, v_file_exists, v_LogFile)

                        Loop Until m_outputfile.EndOfStream

                        m_outputfile.Close()
                        m_outputfile.Dispose()

                    End If

                End If

            End If

        End If


        If v_data_direction = "Upload" Then

            ' For uploads, the size comes from the local Copy-to file, and -1 is again treated as
            ' not found. When the minimum is 0, the file-exists flag stays True.
            v_actual_file_size = GetFileSize(v_Copy_FTP_File_To)

            If v_FTP_Minimum_file_size > 0 Then

                v_min_size_pass = False

                If v_actual_file_size >= v_FTP_Minimum_file_size Then v_min_size_pass = True
                If v_actual_file_size = -1 Then v_file_exists = False

            End If

            If v_FTP_Required_Associated_File <> "" Then

                v_associated_file_exists = False
                ' An empty associated file counts as existing, so existence is tested, not size.
                If File.Exists(v_FTP_Required_Associated_File) Then v_associated_file_exists = True
                ' This report is written only when an associated file is configured, before the
                ' upload is attempted.
                FTP_Report(v_FTP_Server, v_FTP_User, v_FTP_Password, v_FTP_File, v_FTP_Minimum_file_size, v_FTP_Required_Associated_File, v_data_direction, v_Copy_FTP_File_To, v_actual_file_size, v_associated_file_exists, v_file_exists, v_LogFile)

            End If

            If v_min_size_pass And v_associated_file_exists Then

                ' The upload uses the remote folder from the FTP file path together with the local
                ' folder and file from the Copy-to path. The remote file name is not used here.
                FTPUploadFile(v_FTP_User, v_FTP_Password, v_FTP_Server, ret_ftp_path, ret_local_file, ret_local_path)
                FTP_Report(v_FTP_Server, v_FTP_User, v_FTP_Password, v_FTP_File, v_FTP_Minimum_file_size, v_FTP_Required_Associated_File, v_data_direction, v_Copy_FTP_File_To, v_actual_file_size, v_associated_file_exists, v_file_exists, v_LogFile)

            End If

        End If

        FTPLogOutput("** FTP Process ended " & Now.ToString & " **" & vbNewLine, v_LogFile)

    End Sub


    ''' <summary>
    ''' Shows the message in the single-line box and appends it to the running box, with no file
    ''' write. Refresh repaints the form so progress shows while the work blocks the UI thread.
    ''' </summary>
    Private Sub FTPLog(ByVal v_message As String)

        TextBox_FTP_Single_Connection_Log.Text = v_message
        TextBox_FTP_Connection_Log.Text = TextBox_FTP_Connection_Log.Text & TextBox_FTP_Single_Connection_Log.Text
        Refresh()

    End Sub

    ''' <summary>
    ''' When transaction logging is checked, the log file is opened and closed for each message, so
    ''' each line is on disk at once. The single-line box is cleared afterwards, so FTP_Report later
    ''' sees only text left there by FTPLog.
    ''' </summary>
    Private Sub FTPLogOutput(ByVal v_message As String, ByVal v_LogFile As String)

        TextBox_FTP_Single_Connection_Log.Text = v_message

        If CheckBox_FTP_Log_Connection_Transaction.Checked Then

            Dim m_outputfile As New StreamWriter(v_LogFile, True)
            m_outputfile.WriteLine(TextBox_FTP_Single_Connection_Log.Text)
            m_outputfile.Close()
            m_outputfile.Dispose()

        End If

        TextBox_FTP_Connection_Log.Text = TextBox_FTP_Connection_Log.Text & TextBox_FTP_Single_Connection_Log.Text
        TextBox_FTP_Single_Connection_Log.Text = ""
        Refresh()

    End Sub

    Private Sub Button_FTP_Download_Upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FTP_Download_Upload.Click

        ' The caption is the only stored record of the direction, and it is read by
        ' FTP_Connect_Click, Button_FTP_Add_To_List_Click and FTP_Check_Credentials.
        If Button_FTP_Download_Upload.Text = "Data direction = Download" Then Button_FTP_Download_Upload.Text = "Data direction = Upload" Else Button_FTP_Download_Upload.Text = "Data direction = Download"

    End Sub
    ''' <summary>
    ''' Lines are split on commas, and only lines with exactly eight fields are run. A value that
    ''' itself contains a comma changes the count, so that line is skipped. Finally closes the
    ''' reader even if a check throws.
    ''' </summary>
    Private Sub FTP_List_Check(ByVal v_LogFile)

        If ComboBox_FTP_File_List.Text <> "" Then

            If CheckBox_FTP_Output_to_file_append.Checked = False Then CheckForOldFile(v_LogFile)

            Dim v_InputFileName As String

            v_InputFileName = ReturnCorrectFileName(ComboBox_FTP_File_List.Text)

            If File.Exists(v_InputFileName) Then

                Dim v_InputFile As New StreamReader(v_InputFileName)
                Dim v_InputRecord As String
                Dim v_InputElements() As String

                Try
                Do Until v_InputFile.EndOfStream
                    v_InputRecord = v_InputFile.ReadLine

                    v_InputElements = v_InputRecord.Split(",")
                    'FTP Server, FTP User, FTP Password, FTP Folder & File, FTP Minimum File Size, Required Associated File, Download or Upload, Copy FTP File To

                    If v_InputElements.Count = 8 Then FTP_File_Check(v_InputElements(0), v_InputElements(1), v_InputElements(2), v_InputElements(3), v_InputElements(4), v_InputElements(5), v_InputElements(6), v_InputElements(7), v_LogFile)

                Loop
                Finally
                    v_InputFile.Close()
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes only when a message template exists or transaction logging is checked. With the
    ''' log-file box checked, it reports only sizes below the minimum; unchecked, it reports when
    ''' there is no minimum or the size meets it. For example, with a minimum of 1000 and a size of
    ''' 800, a report is written only if the box is checked.
    ''' </summary>
    Private Sub FTP_Report(ByVal v_FTP_Server, ByVal v_User, ByVal v_Password, ByVal v_Folder_File, ByVal v_minimum_file_size, ByVal v_FTP_Required_Associated_File, ByVal v_FTP_Download_Upload, ByVal v_Copy_FTP_File_To, ByVal v_actual_file_size, ByVal v_required_associated_file_exists, ByVal v_file_exists, ByVal v_LogFile)

        Dim v_a_File_SizeBytes As String
        Dim v_a_File_SizeKb As String
        Dim v_m_File_SizeBytes As String
        Dim v_m_File_SizeKb As String
        Dim v_log_size As Boolean


        v_log_size = False

        If TextBox_FTP_Message.TextLength > 0 Or CheckBox_FTP_Log_Connection_Transaction.Checked Then

            Dim m_outputfile As New StreamWriter(v_LogFile, True)
            Dim m_data As String

            ' This writes whatever the single-line box holds at this point, which is the latest
            ' FTPLog message.
            If CheckBox_FTP_Log_Connection_Transaction.Checked Then m_outputfile.WriteLine(TextBox_FTP_Single_Connection_Log.Text)

            If CheckBox_FTP_Log_File.Checked = True Then If v_actual_file_size < v_minimum_file_size Then v_log_size = True
            If CheckBox_FTP_Log_File.Checked = False Then

                If v_minimum_file_size = 0 Then v_log_size = True
                If v_actual_file_size >= v_minimum_file_size Then v_log_size = True

            End If

            If v_log_size Then

                If v_file_exists = False Then v_Folder_File = v_Folder_File & " (Not found)"
                If v_required_associated_file_exists = False Then v_FTP_Required_Associated_File = v_FTP_Required_Associated_File & " (Not found)"
                If v_minimum_file_size > 0 Then

                    v_m_File_SizeBytes = v_minimum_file_size.ToString & " Bytes"
                    ' Integer division truncates, so a minimum of 1500 shows as "1 Kb".
                    v_m_File_SizeKb = v_minimum_file_size \ 1024 & " Kb"

                Else

                    v_m_File_SizeBytes = "NA"
                    v_m_File_SizeKb = "NA"

                End If

                ' Sizes of 0 and -1 both show as "NA" rather than a number.
                If v_actual_file_size > 0 Then

                    v_a_File_SizeBytes = v_actual_file_size.ToString & " Bytes"
                    v_a_File_SizeKb = (v_actual_file_size \ 1024).ToString & " Kb"

                Else

                    v_a_File_SizeBytes = "NA"
                    v_a_File_SizeKb = "NA"

                End If

                ' Both <RemotePathAndFile> and <Folder&File> receive the remote path, including
                ' any "(Not found)" suffix added above.
                m_data = TextBox_FTP_Message.Text
                m_data = m_data.Replace("<RemotePathAndFile>", v_Folder_File)
                m_data = m_data.Replace("<LocalPathAndFile>", v_Copy_FTP_File_To)
                m_data = m_data.Replace("<User>", v_User)
                m_data = m_data.Replace("<Password>", v_Password)
                m_data = m_data.Replace("<FTPServer>", v_FTP_Server)
                m_data = m_data.Replace("<Folder&File>", v_Folder_File)
                m_data = m_data.Replace("<MinimumSizeBytes>", v_m_File_SizeBytes)
                m_data = m_data.Replace("<MinimumSizeKb>", v_m_File_SizeKb)
                m_data = m_data.Replace("<ActualFileSizeBytes>", v_a_File_SizeBytes)
                m_data = m_data.Replace("<ActualFileSizeKb>", v_a_File_SizeKb)
                m_data = m_data.Replace("<RequiredAssociatedFile>", v_FTP_Required_Associated_File)
                m_data = m_data.Replace("<CopyTo>", v_Copy_FTP_File_To)
                m_data = m_data.Replace("<Download/Upload>", v_FTP_Download_Upload)

                ' The filled message goes through the same ReturnCorrectFileName used for paths.
                ' Write adds no newline, so the template must supply its own line breaks.
                m_data = ReturnCorrectFileName(m_data)

                If m_data <> "" Then m_outputfile.Write(m_data)

            End If

            m_outputfile.Close()
            m_outputfile.Dispose()

        End If

    End Sub
    ''' <summary>
    ''' Both directions need a server, user and password, and a download also needs a file. The
    ''' direction is read from the button caption, not passed in.
    ''' </summary>
    Private Function FTP_Check_Credentials(ByVal v_FTP_Server, ByVal v_User, ByVal v_Password, ByVal v_File)

        Dim v_pass As Boolean

        v_pass = False

        If Button_FTP_Download_Upload.Text = "Data direction = Download" Then

            If v_FTP_Server <> "" And v_User <> "" And v_Password <> "" And v_File <> "" Then v_pass = True

        Else

            If v_FTP_Server <> "" And v_User <> "" And v_Password <> "" Then v_pass = True

        End If

        Return v_pass

    End Function

    Private Sub Button_FTP_Add_To_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FTP_Add_To_List.Click

        Dim v_InputFileName As String
        Dim v_data_direction As String

        v_InputFileName = ReturnCorrectFileName(ComboBox_FTP_File.Text)

        v_data_direction = ""

        If ComboBox_FTP_File_List.Text <> "" Then

            Dim m_outputfile As StreamWriter
            Dim v_filename As String

            v_filename = ReturnCorrectFileName(ComboBox_FTP_File_List.Text)

            m_outputfile = New StreamWriter(v_filename, True)

            If Button_FTP_Download_Upload.Text = "Data direction = Download" Then v_data_direction = "Download" Else v_data_direction = "Upload"

            Try
                ' Fields are written in the eight-field order that FTP_List_Check expects, with
                ' the raw combo text. ReturnCorrectFileName is applied later, when FTP_File_Check
                ' reads the line.
                m_outputfile.Write(TextBox_FTP_URL.Text & "," & TextBox_FTP_User.Text & "," & TextBox_FTP_Password.Text & "," & ComboBox_FTP_File.Text & "," & NumericUpDown_FTP_Minimum_file_size.Value & "," & ComboBox_FTP_Required_Associated_File.Text & "," & v_data_direction & "," & ComboBox_Copy_FTP_File_To.Text)
                m_outputfile.WriteLine()
                MsgBox("Item added to FTP list", MsgBoxStyle.Information, "Add to FTP Check List")
            Catch ex As Exception
                ErrorLog("Button_FTP_Add_To_List_Click", ex.Message)
            End Try

            ' The writer is closed after the Try block whether or not the write succeeded.
            m_outputfile.Close()

        End If

    End Sub

    Private Sub CheckBox_FTP_Use_List_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_FTP_Use_List.CheckedChanged

        If CheckBox_FTP_Use_List.Checked Then

            ComboBox_FTP_File_List.Visible = True
            Button_FTP_Add_To_List.Visible = True

        Else

            ComboBox_FTP_File_List.Visible = False
            Button_FTP_Add_To_List.Visible = False

        End If

    End Sub

    Private Sub Button_Download_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Download_Test.Click



    End Sub

    Private Sub Button_FTP_Upload_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FTP_Upload_Test.Click

    End Sub

    Private Sub ListBox_FTP_Message_Options_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_FTP_Message_Options.SelectedIndexChanged

        Dim selstart As Integer

        ' The caret target is computed before Text is reassigned. For example, a caret at 5 and
        ' the item "<User>" put the caret at 11, just after the inserted tag.
        selstart = TextBox_FTP_Message.SelectionStart + Len(ListBox_FTP_Message_Options.SelectedItem)
        TextBox_FTP_Message.Text = TextBox_FTP_Message.Text.Insert(TextBox_FTP_Message.SelectionStart, CStr(ListBox_FTP_Message_Options.SelectedItem))
        TextBox_FTP_Message.SelectionStart = selstart
        ' Focus moves only in interactive use, so automated macro play does not take focus.
        If gv_Automated_Macro_Play = False Then TextBox_FTP_Message.Focus()

    End Sub
    ''' <summary>
    ''' Shows the message with the file name, runs v_script in a hidden window and waits for it to
    ''' exit, then clears the message and deletes v_file. A start failure is logged without
    ''' stopping, so the cleanup still runs.
    ''' </summary>
    Private Sub FTPProcess(ByVal v_message, ByVal v_file, ByVal v_script)

        FTPMessage(v_message & v_file)

        Try
            Dim m_process As New Process
            m_process.StartInfo.FileName = v_script
            m_process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            m_process.Start()
            m_process.WaitForExit()
            m_process.Close()
            m_process.Dispose()
        Catch ex As Exception
            ErrorLog("FTPProcess", ex.Message)
        End Try

        FTPMessage("")
        If File.Exists(v_file) Then File.Delete(v_file)

    End Sub

End Class
