' Finds one or more files, either by the source name directly or by running the form's file
' search, and decides for each one, from its age and size, whether to email about it and whether
' to copy and delete it. It then emails, copies and deletes, in that order. Move_Email_Click
' records those decisions in a two-dimensional table, and Email reads the same table to choose
' attachments and the size shown in the text. Email takes recipients either from the combo text
' or, through EmailContactList, from a file of addresses, and ParseEmailText fills placeholders in
' the subject and body from the form's settings. The FTP helpers each send one FtpWebRequest
' command; FTPFileSize and FTPFileExists fall back on FTPListDirectory, which saves the server
' listing to a local file that they then scan line by line.
Imports System.Timers
Imports System.IO
Imports System.Collections.generic
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole move-and-email pass from the form's current settings. It works in four
    ''' stages: build the file table, flag each file, send at most one email, then copy and delete
    ''' the flagged files. EmailWorkingOn and EmailWorkingOff bracket the work as its first and last
    ''' calls.
    ''' </summary>
    Private Sub Move_Email_Click()
        EmailWorkingOn()

        Dim v_Time_Difference As TimeSpan
        Dim v_error_email_to As String
        Dim v_error_email_from As String
        Dim v_body_error As String
        Dim v_body As String
        Dim v_file_new As String
        Dim v_file_new_path As String
        Dim v_file_new_extension As String
        Dim v_Send_Email As Boolean
        Dim v_move_file As String
        Dim v_append_line As String
        ' The size given here does not matter, because each ReturnPathDetails call below replaces
        ' the whole array.
        Dim v_PathArray(3) As String
        Dim v_email_size As Int32
        Dim v_file_move_success As Boolean
        Dim v_file As String
        Dim v_file_name As String
        Dim v_last_modified_date As DateTime
        Dim v_list_length As Short
        Dim v_email_count_flag As Boolean = False
        Dim v_email_attachment_exist As Boolean = True
        Dim v_email_attachment AS String = ""
        Dim v_minutes_since_last_modified as Int32
        Dim v_email_time_span as Int32
        ' File table. Each column from 1 upward is one file, and column 0 is never filled. Row 0
        ' is the full path, row 1 is "Y"/"N" for the email, row 2 is "Y"/"N" for copy and delete,
        ' row 3 is the size in bytes, and row 4 is the bare file name.
        Dim v_email_file_list(4, 1) as string
        Dim v_email_file_list_length as Short
        Dim v_email_file as String
        Dim v_email_list_comma_position as integer
        Dim v_email_comma_flag as boolean
        Dim v_email_comma_first_flag as boolean
        Dim v_email_comma_list as string
        Dim v_must_send_email As Boolean
        Dim v_email_file_length as integer
        Dim v_email_file_exists as boolean
        Dim v_nothing_to_process as boolean
        Dim v_results_flag as boolean
        Dim v_i as short
        Dim v_full_file_name as string

        v_list_length = 0
        v_file_move_success = True
        v_append_line = ""
        v_email_file_exists = False
        v_email_attachment_exist = True
        v_email_count_flag = False

        v_email_attachment = ""
        v_error_email_to = ""
        v_error_email_from = ""
        v_body_error = ""
        v_email_file_length = 0
        v_email_file_list_length = 0
        v_minutes_since_last_modified = 0
        v_results_flag = false

        v_nothing_to_process = true
        v_move_file = ""
        v_email_file = ""
        v_email_time_span = 0
        v_email_list_comma_position = 0
        v_email_comma_flag = false
        v_email_comma_first_flag = false
        v_email_comma_list = ""
        v_body = ""
        v_file_new = ""
        v_file_name = ""
        v_full_file_name = ""
        v_i = 0
        Move_Email_Comboboxes()

        ' With no associated file named, the existence flag keeps its starting True, so only the
        ' source file has to exist.
        If ComboBox_Required_Associated_File.Text <> "" Then
            v_email_attachment = ReturnCorrectFileName(ComboBox_Required_Associated_File.Text)
            If File.Exists(v_email_attachment)Then
                v_email_attachment_exist = True
            Else
                v_email_attachment_exist = False
            End If
        End If

        If ComboBox_Source_File.Text <> "" Then
            v_move_file = ReturnCorrectFileName(ComboBox_Source_File.Text)

            ' Both conditions are evaluated because the operator is And, not AndAlso. The search
            ' runs only when the name is neither an existing file nor something ReturnFile
            ' resolves.
            If not File.Exists(v_move_file) And ReturnFile(v_move_file) = ""
                ' The search options are overwritten so that Search_Click lists the files matching
                ' the source name instead of searching their contents. gv_ListAllFiles is raised
                ' only for the length of that call.
                gv_ListAllFiles = True
                ComboBox_File_To_Search.Text = v_move_file
                CheckBox_Search_Directory.Checked = True
                CheckBox_Search_Sub_Directories.Checked = True
                CheckBox_File_Folder_List.Checked = True
                CheckBox_Display_File_Name.Checked = False
                CheckBox_Display_File_Created_Date.Checked = False
                CheckBox_Display_File_Updated_Date.Checked = False
                CheckBox_File_DisplayFoundCount.Checked = False
                CheckBox_Display_First_Match.Checked = False
                CheckBox_Use_Date.Checked = False
                NumericUpDown_Lines_Before.Value = 0
                NumericUpDown_Lines_After.Value = 0
                ComboBox_Start_Of_Record.Text = ""
                ComboBox_End_Of_Record.Text = ""
                CheckBox_Append_All_Search_Matches.Checked = False
                CheckBox_Search_For_Phrase.Checked = True
                ComboBox_Search_File_Types.Text = ""
                ComboBox_MatchList.Text = ""
                CheckBox_Index_Search.Checked = False
                Search_Click()
                gv_ListAllFiles = False
                If ListBox_Results.Items.Count > 0 Then
                    v_results_flag = true
                    ' Columns are grown to Items.Count so that results 0..Count-1 can sit in
                    ' columns 1..Count. Blank results are skipped without using a column, so the
                    ' list length can end up below Count.
                    ReDim Preserve v_email_file_list(4, ListBox_Results.Items.Count)
                    v_email_file_list_length = 0
                    For v_i = 0 To ListBox_Results.Items.Count - 1
                        If ListBox_Results.Items(v_i).ToString <> "" Then
                            v_email_file_list_length = v_email_file_list_length + 1
                            v_full_file_name = ListBox_Results.Items(v_i)
                            ' Folder entries carry an eight-character "<FOLDER>" tag. For example,
                            ' "<FOLDER>C:\Data" is stored as "C:\Data".
                            If Len(v_full_file_name) >= 8
                                If Strings.Left(v_full_file_name,8) = "<FOLDER>" then
                                    v_full_file_name = Strings.Right(v_full_file_name, len(v_full_file_name) - 8)
                                End If
                            End If
                            v_email_file_list(0, v_email_file_list_length) = v_full_file_name
                        End if
                    Next
                End If
            End If

            ' With no search results, the single entry is the resolved source name itself. If that
            ' file does not exist, it reaches the missing-file branch below and can still trigger
            ' the both-checkboxes email.
            If v_results_flag = false
                v_email_file_list(0, 1) = v_move_file
                v_email_file_list_length = 1
            End If

            If v_email_file_list_length > 0
                For v_i = 1 To v_email_file_list_length
                    ' Both flags are reset for every file. v_Send_Email decides copy and delete,
                    ' and v_must_send_email decides the email flag.
                    v_Send_Email = true
                    v_must_send_email = false
                    v_move_file = v_email_file_list(0, v_i)
                    If File.Exists(v_move_file) and v_email_attachment_exist
                      Dim v_FileInfo2 As System.IO.FileInfo
                      v_FileInfo2 = New System.IO.FileInfo(v_move_file)
                      v_file_name = v_FileInfo2.Name()
                      v_email_size = v_FileInfo2.Length()
                      v_last_modified_date = v_FileInfo2.CreationTime()
                      ' Age is measured from the last write time, not from the creation time read
                      ' just above.
                      v_Time_Difference = DateTime.Now - v_FileInfo2.LastWriteTime
                      ' The limit is converted to minutes. For example, 1 day, 2 hours and 30
                      ' minutes gives 1440 + 120 + 30 = 1590.
                      v_email_time_span = Convert.ToInt32(Me.NumericUpDown_Email_Days.Value * 24 * 60)
                      v_email_time_span = Convert.ToInt32(v_email_time_span + (Me.NumericUpDown_Email_Hours.Value * 60))
                      v_email_time_span = Convert.ToInt32(v_email_time_span + Me.NumericUpDown_Email_Minutes.Value)
                      ' Once the file and the required associated file both exist, the email flag
                      ' starts as true. The age and size rules below can clear it.
                      v_must_send_email = true
                      ' A file not yet older than the limit clears both the copy/delete flag and
                      ' the email flag.
                      If v_email_time_span > 0
                          ' TotalMinutes is fractional, so a file must be strictly older than the
                          ' limit. At exactly 1590.0 minutes it fails the test.
                          If v_Time_Difference.TotalMinutes > v_email_time_span
                              v_Send_Email = true
                              ' The email flag is already true here, so it stays true whether or
                              ' not the box is ticked. The checkbox only gates the send further
                              ' down.
                              If CheckBox_Send_An_Email.Checked
                                  v_must_send_email = true
                              End If
                          Else
                              v_Send_Email = False
                              v_must_send_email = False
                          End If
                      End If

                      ' Size rules apply only when a minimum is set. A file below the minimum clears
                      ' the copy/delete flag; meeting it leaves the age test's answer. The email
                      ' rules apply only to a file old enough.
                      If NumericUpDown_Minimum_Byte_Size.Value > 0
                          If v_email_size < NumericUpDown_Minimum_Byte_Size.Value Then
                              v_Send_Email = False
                          End If
                          If CheckBox_Send_An_Email.Checked AndAlso v_must_send_email
                              ' The tick reverses the size rule for email. With a minimum of 1000,
                              ' a 500-byte file is emailed only when the box is ticked, a
                              ' 1500-byte file only when it is not, and in both cases the 500-byte
                              ' file is not copied.
                              If CheckBox_Email_If_File_Below_Minimum_Size.Checked = false
                                  If v_email_size >= NumericUpDown_Minimum_Byte_Size.Value Then
                                      v_must_send_email = true
                                  Else
                                      v_must_send_email = false
                                  End if
                              End if
                              If CheckBox_Email_If_File_Below_Minimum_Size.Checked
                                  If v_email_size < NumericUpDown_Minimum_Byte_Size.Value then
                                      v_must_send_email = true
                                  Else
                                      v_must_send_email = false
                                  End If
                              End if
                          End if
                      End If
                    Else
                        ' A missing source file or missing associated file triggers an email only
                        ' when both checkboxes are ticked. Nothing is copied or deleted until both
                        ' are there.
                        v_Send_Email = False
                        If CheckBox_Send_An_Email.Checked And CheckBox_Email_If_File_Below_Minimum_Size.Checked
                            v_must_send_email = true
                        End If
                    End If
                    ' Any single "Y" in row 1 is enough for the one email sent below.
                    If v_must_send_email
                        v_email_file_list(1, v_i) = "Y"
                        v_email_count_flag = True
                    Else
                        v_email_file_list(1, v_i) = "N"
                    End If
                    If v_Send_Email Then
                        v_email_file_list(2, v_i) = "Y"
                    Else
                        v_email_file_list(2, v_i) = "N"
                    End If
                    v_email_file_list(3, v_i) = v_email_size
                    v_email_file_list(4, v_i) = v_file_name
                Next
            End If

            ' One email covers the whole pass. It goes out only if the box is ticked and at least
            ' one file was flagged for email.
            If CheckBox_Send_An_Email.Checked Then
                If v_email_count_flag Then
                    Email(v_email_file_list, v_email_file_list_length)
                End If
            End If

            v_file_new_path = ""
            v_file_new_extension = ""
            v_file_new = ""
            v_PathArray = ReturnPathDetails(ReturnCorrectFileName(ComboBox_Source_File.Text))
            v_file_new_extension = Path.GetExtension(ReturnCorrectFileName(ComboBox_Source_File.Text))
            v_file_name = v_PathArray(2)
            v_file_new_path = v_PathArray(0) + v_PathArray(1)

            v_move_file = ""
            v_file_new_path = ""
            ' The destination is split with ReturnPathDetails. Elements 0 and 1 are joined into
            ' the target folder, and element 2 is the target file name.
            If CheckBox_Copy_File.Checked AndAlso ComboBox_Destination_File.Text <> "" Then
                v_PathArray = ReturnPathDetails(ReturnCorrectFileName(ComboBox_Destination_File.Text))
                v_file_new_path = v_PathArray(0) + v_PathArray(1)
                v_move_file = v_PathArray(2)

                ' The old directory is removed before any file is copied, so the copies below land
                ' in a folder that CreateDirectory rebuilds.
                If CheckBox_MoveEmail_Delete_Old_Directory.Checked Then
                    DirectoryDelete(v_file_new_path)
                    DoEvents()
                End If
                If v_move_file <> "" Then
                    ' A destination name holding * or ? is dropped, so each copy keeps its own
                    ' name from row 4. A fixed name sends every file to that one path, and because
                    ' Copy overwrites, the last file copied wins.
                    If v_move_file.IndexOf("*") > -1 Or v_move_file.IndexOf("?") > -1
                        v_move_file = ""
                    End If
                End If
            End If

            If v_email_file_list_length > 0 Then
                For v_i = 1 To v_email_file_list_length
                    ' A file is copied only when it passed the age and size tests, and only when
                    ' copying is switched on.
                    If v_email_file_list(2, v_i) = "Y" AndAlso Me.CheckBox_Copy_File.Checked Then
                        Try
                            v_file_new = v_file_new_path
                            If v_file_new <> "" Then
                                ' The folder is created for each file copied, but only the first
                                ' creation does anything.
                                If Not Directory.Exists(v_file_new) Then
                                    System.IO.Directory.CreateDirectory(v_file_new)
                                End If
                            End If
                            If v_move_file = "" Then
                                v_file_name = v_email_file_list(4, v_i)
                            Else
                                v_file_name = v_move_file
                            End If
                            If v_file_name <> "" Then
                                v_file_new = v_file_new & "\" & v_file_name
                                v_file = v_email_file_list(0, v_i)
                                If File.Exists(v_file) Then
                                    ' The copy overwrites any existing target. Both times are then
                                    ' set to now, so any later age test on the copy counts from
                                    ' when it was copied.
                                    System.IO.File.Copy(v_file, v_file_new, True)
                                    System.IO.File.SetLastWriteTime(v_file_new, DateTime.Now())
                                    System.IO.File.SetCreationTime(v_file_new, DateTime.Now())
                                End If
                            End If
                        Catch ex As exception
                            ' A failed copy is logged, its source is kept from the delete step
                            ' below, and the loop goes on with the next file.
                            ErrorLog("Move_Email_Click", ex.Message)
                            v_email_file_list(2, v_i) = "N"
                        End Try
                        ' Lets the form repaint and handle input between files.
                        DoEvents()
                    End If
                Next
            End If

        ElseIf CheckBox_Send_An_Email.Checked
            ' With no source file configured, a plain string is passed instead of the table. Email
            ' then sees no array, adds no attachments, and fills the size placeholders with 0.
            Email("", 1)
        End If

        ' Deletion looks only at row 2, not at the copy checkbox. With copying off, a file that
        ' passes the age and size tests is deleted without a copy. A file whose copy failed was
        ' reset to "N" and is kept.
        If Me.CheckBox_Delete_Source_File.Checked AndAlso v_email_file_list_length > 0
            For v_i = 1 To v_email_file_list_length
                If v_email_file_list(2, v_i) = "Y" Then
                    v_file = v_email_file_list(0, v_i)
                    If File.Exists(v_file)
                        System.IO.File.Delete(v_file)
                    End If
                End If
            Next
        End If

        EmailWorkingOff()
    End Sub

    ''' <summary>
    ''' Builds and sends one message from the form's email settings. When v_file_list is the file
    ''' table, it attaches each existing file whose row 1 is "Y" and reads row 3 of column 1 for the
    ''' size placeholders. Any error is caught, logged and, unless a macro is playing, shown. The
    ''' message and client are disposed either way.
    ''' </summary>
    Private Sub Email(v_file_list as object, v_list_length as object)
        Dim message As New System.Net.Mail.MailMessage
        Dim smtp As New System.Net.Mail.SmtpClient
        Dim v_file As String
        Dim v_body As String = ""
        Dim v_file_list_2(1) as string
        Dim v_file_list_3(2) as string
        Dim v_i as short
        Dim v_list_array(20) as string
        Dim v_email_list as string
        Dim v_subject as string = ""
        Dim v_list_string as string
        Dim v_list_length2 as integer

        If IsArray(v_file_list) Then
            ' Only the first file's size reaches the subject and body, however many files the
            ' table holds.
            v_list_length2 = v_file_list(3, 1)
        End If

        Try
            message.From = New System.Net.Mail.MailAddress(Me.ComboBox_Email_From.Text)
            ' Each of To, CC and BCC can be a literal semicolon-separated list or, when its List
            ' box is ticked, the name of a file of addresses.
            If CheckBox_Email_To_List.Checked
                v_list_string = EmailContactList(ComboBox_Email_To.Text)
            Else
                v_list_string = ComboBox_Email_To.Text
            End If
            If CheckBox_Email_CC_List.Checked
                v_email_list = EmailContactList(ComboBox_Email_CC.Text)
            Else
                v_email_list = ComboBox_Email_CC.Text
            End If

            If CheckBox_Email_BCC_List.Checked
                ' v_file holds the BCC list here and is reused below for attachment paths.
                v_file = EmailContactList(ComboBox_Email_BCC.Text)
            Else
                v_file = ComboBox_Email_BCC.Text
            End If

            If v_list_string <> "" Then
                ' Split returns a new array, so the preset size of each receiving array has no
                ' effect. Each piece goes to Add as it stands, so spaces or an empty piece, as
                ' from a trailing semicolon, reach the address parser unchanged.
                v_list_array = v_list_string.Split(";")
                For v_i = 0 to v_list_array.GetUpperBound(0)
                    message.To.Add(v_list_array(v_i))
                Next
            End If

            If v_email_list <> "" Then
                v_file_list_2 = v_email_list.Split(";")
                For v_i = 0 to v_file_list_2.GetUpperBound(0)
                    message.CC.Add(v_file_list_2(v_i))
                Next
            End If

            If v_file <> "" Then
                v_file_list_3 = v_file.Split(";")
                For v_i = 0 to v_file_list_3.GetUpperBound(0)
                    message.Bcc.Add(v_file_list_3(v_i))
                Next
            End If

            ' ReturnCorrectFileName is applied before the placeholders are filled, and
            ' ParseEmailText applies it again afterwards.
            v_subject = ReturnCorrectFileName(Me.ComboBox_Email_Subject.Text)
            v_subject = ParseEmailText(v_subject, v_list_length2)
            message.Subject = v_subject
            v_body = ReturnCorrectFileName(Me.TextBox_Email_Message.Text)
            v_body = ParseEmailText(v_body, v_list_length2)
            message.Body = v_body

            ' Attachments follow row 1, the email flag, not row 2. A file is attached only if it
            ' still exists at this point, which is before any copy or delete runs.
            If CheckBox_Email_Attach_Source_File.Checked AndAlso IsArray(v_file_list) Then
                For v_i = 1 to v_list_length
                    if v_file_list(1, v_i) = "Y" then
                        v_file = v_file_list (0, v_i)
                        If System.IO.File.Exists(v_file) Then
                            message.Attachments.Add(New System.Net.Mail.Attachment(v_file))
                        End If
                    End If
                Next
            End If

            ' Under gv_CustomerVersion, host, port, SSL and credentials all come from the settings
            ' tab.
            If gv_CustomerVersion
                smtp.UseDefaultCredentials = False
                ' The combo text is converted to Boolean, so only text such as "True" or "False"
                ' works. Other text throws, and the error lands in the Catch below.
                If Me.ComboBox_Settings_Email_EnableSSL.Text
                    smtp.EnableSsl = True
                Else
                    smtp.EnableSsl = False
                End If
                smtp.Credentials = New System.Net.NetworkCredential(Me.TextBox_Settings_Email_UserName.Text, Me.TextBox_Settings_Email_Password.Text)
                ' The port text is converted to an integer. Blank or non-numeric text throws
                ' before anything is sent.
                smtp.Port = Me.TextBox_Settings_Email_PortNumber.Text
                smtp.Host = Me.TextBox_Settings_Email_SMTPHost.Text
            Else
                ' This branch sets only the host, so the client's default port and credentials
                ' apply.
                smtp.Host="smtp.internal.example"
            End If

            ' While a macro is being recorded, the message is built but never sent.
            If NOT gv_macro_record Then
                smtp.Send(message)
            Else
                MsgBox("No email is actually sent while recording a macro.")
            End If
        Catch ex As Exception
            ErrorLog("Email", ex.Message)
            ' During macro playback the error is only logged, so playback is not stopped by a
            ' dialog.
            If NOT gv_macro_play
                MsgBox("Error " & ex.Message)
            End If
        Finally
            ' Disposing the message also disposes its attachments, which releases the attached
            ' files; disposing the client closes its connection.
            message.Dispose()
            smtp.Dispose()
        End Try

    End Sub

    Private Function EmailContactList(v_file as string)
        Dim v_field_data As string= ""
        Dim v_string As string = ""
        Dim v_counter As short
        Dim v_file_new As String =""

        v_file_new = ReturnCorrectFileName(v_file)

        If System.IO.File.Exists(v_file_new)Then
            Dim sr As System.IO.StreamReader

            sr = New System.IO.StreamReader(v_file_new)
            Do
                v_field_data = sr.ReadLine()

                ' Blank lines are skipped. A line is kept only if it contains "@"; no further
                ' check of its form is made.
                If v_field_data <> ""
                    If v_field_data.IndexOf("@") > -1 Then
                        ' v_counter starts at 0 as a default Short, so only the first kept address
                        ' has no separator before it.
                        If v_counter = 0
                            v_string = v_string & v_field_data
                        Else
                            v_string = v_string & ";" & v_field_data
                        End If
                        v_counter = v_counter + 1
                    End If
                End If
            Loop Until sr.EndOfStream
            sr.Close()
        End If
        Return v_string
    End Function


    ''' <summary>
    ''' Fills fixed placeholder tags from the form, then passes the text through
    ''' ReturnCorrectFileName. Replace is case-sensitive, so a tag is replaced only when spelled
    ''' exactly as listed.
    ''' </summary>
    Private Function ParseEmailText(v_message as string, v_file_size as integer)
        Dim v_string as string

        v_string = v_message

        v_string = v_string.Replace("<SourceFile>", ReturnCorrectFileName(ComboBox_Source_File.Text))
        v_string = v_string.Replace("<RequiredAssociatedFile>", ReturnCorrectFileName(ComboBox_Required_Associated_File.Text))
        v_string = v_string.Replace("<MinimumSizeBytes>", Me.NumericUpDown_Minimum_Byte_Size.Value)
        ' Kilobytes use integer division, so they round down. For example, a minimum of 1536 bytes
        ' gives "1Kb", and 1023 gives "0Kb".
        v_string = v_string.Replace("<MinimumSizeKb>", Convert.ToInt64(Me.NumericUpDown_Minimum_Byte_Size.Value) \ 1024 & "Kb")
        v_string = v_string.Replace("<FileOlderThanDays>", Me.NumericUpDown_Email_Days.Value)
        v_string = v_string.Replace("<FileOlderThanHours>", Me.NumericUpDown_Email_Hours.Value)
        v_string = v_string.Replace("<FileOlderThanMins>", Me.NumericUpDown_Email_Minutes.Value)
        ' v_file_size is the value Email passes: the first listed file's size, or 0 when no file
        ' table was given.
        v_string = v_string.Replace("<ActualFileSizeBytes>", v_file_size)
        v_string = v_string.Replace("<ActualFileSizeKb>", v_file_size \ 1024 & "Kb")
        ' This pass runs last so that it also covers text that came in through the substituted
        ' values.
        v_string = ReturnCorrectFileName(v_string)
        Return v_string

    End Function


    Private Sub CheckBox_Append_Left_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Append_Left.CheckedChanged
        ' The left-append text box is shown only while its checkbox is ticked.
        If CheckBox_Append_Left.Checked Then
            Me.TextBox_Append_Left.Visible = True
        Else
            Me.TextBox_Append_Left.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Returns the remote file's size in bytes, or -1 if both methods below fail. It first asks the
    ''' server with SIZE, then falls back to a detailed listing saved to a local file.
    ''' </summary>
    Private Function FTPFileSize(v_User As String, v_Password As String, v_FTP_Server As String, v_RemoteFolder As String, v_RemoteFile As String)
        Dim requestFileDetails As System.Net.FtpWebRequest
        Dim response As System.Net.FtpWebResponse
        Dim requestDir As String
        Dim v_filesize As Int32
        Dim v_FTPFileSizeLocation As String
        Dim v_file_found As Boolean = False

        requestDir = ReturnRemoteFileName(v_FTP_Server, v_RemoteFolder, v_RemoteFile)
        requestFileDetails = System.Net.WebRequest.Create(requestDir)
        requestFileDetails.Credentials = New System.Net.NetworkCredential(v_User, v_Password)
        requestFileDetails.UseBinary = True
        ' Each of these one-command requests gives up after 15 seconds, in milliseconds.
        requestFileDetails.Timeout = 15000
        requestFileDetails.Method = "SIZE"
        Try
            response = requestFileDetails.GetResponse()
            ' For a SIZE request, the size the server reports arrives as the response's
            ' ContentLength.
            v_filesize = response.ContentLength
            response.Close()
        Catch ex As Exception
            v_filesize = -1
        End Try
        requestFileDetails = Nothing

        If v_filesize = -1 Then
            v_FTPFileSizeLocation = ReturnCorrectFileName("C:\FileFilter\%FF%\FTPFileSize.txt")
            ' True asks FTPListDirectory for a detailed LIST, which carries a size on each line.
            ' The listing is requested for the path to the file itself.
            v_file_found = FTPListDirectory(v_User, v_Password, v_FTP_Server, v_RemoteFolder, v_RemoteFile, true, v_FTPFileSizeLocation)
            If v_file_found AndAlso File.Exists(v_FTPFileSizeLocation)
                Dim v_filesize_text As String
                Dim sr As System.IO.StreamReader
        
                sr = New System.IO.StreamReader(v_FTPFileSizeLocation)
                v_file_found = False
                ' Both the name and each line are upper-cased, so the match ignores case. The test
                ' is a substring match, so the first line whose text contains the name is taken.
                v_RemoteFile = UCase(v_RemoteFile)
                Do
                    v_filesize_text = UCase(sr.ReadLine)
                    If v_filesize_text.IndexOf(v_RemoteFile) > -1
                    ' The size is the fifth field of that line, wherever the owner and group
                    ' names put it. If no line matches, the result stays -1.
                    v_filesize = v_filesize_text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(4)
                    Exit Do
                    End If
                Loop Until sr.EndOfStream
                sr.Close()
                sr.Dispose()
            End If
        End If

        Return v_filesize
    End Function

    ''' <summary>
    ''' Sends MDTM and returns the server's last-modified time converted to a string in the current
    ''' culture. Any failure returns -1, stored in the same string variable.
    ''' </summary>
    Private Function FTPFileDate(v_User As String, v_Password As String, v_FTP_Server As String, v_RemoteFolder As String, v_RemoteFile As String)
        Dim requestFileDetails As System.Net.FtpWebRequest
        Dim response As System.Net.FtpWebResponse
        Dim requestDir As String
        Dim v_filedate As String

        requestDir = ReturnRemoteFileName(v_FTP_Server, v_RemoteFolder, v_RemoteFile)
        requestFileDetails = System.Net.WebRequest.Create(requestDir)
        requestFileDetails.Credentials = New System.Net.NetworkCredential(v_User, v_Password)
        requestFileDetails.UseBinary = True
        requestFileDetails.Timeout = 15000
        requestFileDetails.Method = "MDTM"

        Try
            response = requestFileDetails.GetResponse()
            ' LastModified is a DateTime, and assigning it to a String formats it.
            v_filedate = response.LastModified
            response.Close()
        Catch ex As Exception
            v_filedate = -1
        End Try
        requestFileDetails = Nothing

        Return v_filedate
    End Function

    ''' <summary>
    ''' Saves a plain NLST listing to a local file and reports whether any line equals the remote
    ''' file name, ignoring case. A failed listing returns False.
    ''' </summary>
    Private Function FTPFileExists(v_User As String, v_Password As String, v_FTP_Server As String, v_RemoteFolder As String, v_RemoteFile As String)
        Dim v_FTPFileExistsFile As String
        Dim v_file_found As Boolean = True
        Dim v_filename_text As String

        v_FTPFileExistsFile = ReturnCorrectFileName("C:\FileFilter\%FF%\FTPDirectoryList.TXT")
        v_filename_text = ""

        ' False asks for names only, so a whole line can be compared with the file name.
        v_file_found = FTPListDirectory(v_User, v_Password, v_FTP_Server, v_RemoteFolder, v_RemoteFile, false, v_FTPFileExistsFile)
        If v_file_found AndAlso File.Exists(v_FTPFileExistsFile)
            Dim sr As System.IO.StreamReader
        
            sr = New System.IO.StreamReader(v_FTPFileExistsFile)
            v_file_found = False
            v_RemoteFile = UCase(v_RemoteFile)
            Do
                v_filename_text = UCase(sr.ReadLine)
                ' The whole line must match, unlike the substring test in FTPFileSize.
                If v_filename_text = v_RemoteFile
                    v_file_found = True
                    Exit Do
                End If
            Loop Until sr.EndOfStream
            sr.Close()
            sr.Dispose()
        End If
        Return v_file_found
    End Function

    ''' <summary>
    ''' Saves the server's reply for the given remote path into v_OutputFile, using a detailed LIST
    ''' or a names-only NLST. Returns True only if the request, the read and the write all succeed.
    ''' Callers read the saved file afterwards.
    ''' </summary>
    Private Function FTPListDirectory(v_User As String, v_Password As String, v_FTP_Server As String, v_RemoteFolder As String, v_RemoteFile As String, v_ListDirectoryDetails As Boolean, v_OutputFile As String)
        Dim request1 As System.Net.FtpWebRequest
        Dim requestDir As String
        Dim buffer(2047) As Byte
        Dim read As Integer
        Dim ftp_ok As Boolean = True
        
        requestDir = ReturnRemoteFileName(v_FTP_Server, v_RemoteFolder, v_RemoteFile)
        request1 = System.Net.WebRequest.Create(requestDir)
        ' The output name goes through ReturnCorrectFileName before CheckForOldFile and the write
        ' both use it.
        v_OutputFile = ReturnCorrectFileName(v_OutputFile)
        CheckForOldFile(v_OutputFile)

        request1.Credentials = New System.Net.NetworkCredential(v_User, v_Password)
        request1.UseBinary = True
        request1.Timeout = 15000
        If v_ListDirectoryDetails = True
            request1.Method = "LIST"
        Else
            request1.Method = "NLST"
        End If

        Try
            Using response1 As System.Net.FtpWebResponse = request1.GetResponse
                Try
                    Using responseStream1 = response1.GetResponseStream
                        ' FileMode.Create truncates an existing file, so a listing never mixes
                        ' with an older one.
                        Using targetStream1 As New System.IO.FileStream(v_OutputFile, System.IO.FileMode.Create)
                            ' Copies in 2048-byte chunks until Read returns 0. The final
                            ' zero-length Write is harmless.
                            Do
                                read = responseStream1.Read(buffer, 0, buffer.Length)
                                targetStream1.Write(buffer, 0, read)
                            Loop Until read = 0
                            responseStream1.Close()
                            targetStream1.Flush()
                            targetStream1.Close()
                        End Using
                        responseStream1.Close()
                    End Using
                Catch er As Exception
                    ' The inner Catch covers stream and file errors, and the outer one covers the
                    ' request itself. Either one turns the result to False.
                    ftp_ok = False
                Finally
                    response1.Close()
                End Try
            End Using
        Catch ex As Exception
            ftp_ok = False
        End Try

        request1 = Nothing
        Return ftp_ok
    End Function

    ''' <summary>
    ''' Downloads one remote file with RETR into v_LocalFolder under the same name, overwriting any
    ''' local copy. It logs the outcome through FTPLog and returns True on success.
    ''' </summary>
    Private Function FTPDownloadFile(v_User As String, v_Password As String, v_FTP_Server As String, v_RemoteFolder As String, v_RemoteFile As String, v_LocalFolder As String)
        Dim request1 As System.Net.FtpWebRequest
        Dim requestDir As String
        Dim localFile As String
        Dim buffer(2047) As Byte
        Dim read As Integer
        Dim ftp_ok As Boolean = True
        Dim message As String

        requestDir = ReturnRemoteFileName(v_FTP_Server, v_RemoteFolder, v_RemoteFile)
        ' The local folder is assumed to exist; FileStream does not create it, and a missing
        ' folder ends in the failed branch.
        localFile = v_LocalFolder & "\" & v_RemoteFile

        request1 = System.Net.WebRequest.Create(requestDir)
        request1.Credentials = New System.Net.NetworkCredential(v_User, v_Password)
        request1.KeepAlive = false
        request1.UseBinary = True
        ' A Timeout of -1 means no time limit, so large transfers are not cut off. KeepAlive false
        ' closes the control connection after this single request.
        request1.Timeout = -1
        request1.Method = "RETR"
        Try
            Using response1 As System.Net.FtpWebResponse = request1.GetResponse
                Try
                    Using responseStream1 = response1.GetResponseStream
                        Using targetStream1 As New System.IO.FileStream(localFile, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            Do
                                read = responseStream1.Read(buffer, 0, buffer.Length)
                                targetStream1.Write(buffer, 0, read)
                            Loop Until read = 0
                            responseStream1.Close()
                            targetStream1.Flush()
                            targetStream1.Close()
                        End Using
                        responseStream1.Close()
                    End Using
                Catch er As Exception
                    ftp_ok = False
                Finally
                    response1.Close()
                End Try
            End Using
        Catch ex As Exception
            ftp_ok = False
        End Try
        
        request1 = Nothing
        ' The log text starts as FAILED and is switched only when every step succeeded.
        message = vbNewLine & "** FAILED **"
        If ftp_ok Then
            message = vbNewLine & "** SUCCESSFUL **"
        End If

        FTPLog("Connect URL: " & v_FTP_Server & vbNewLine & "User: " & v_User & vbNewLine & "From FTP Folder: " & v_RemoteFolder & vbNewLine & "File Name: " & v_RemoteFile & vbNewLine & "To Local Folder: " & v_LocalFolder & "Download " & message & vbNewLine)

        Return ftp_ok

    End Function

    ''' <summary>
    ''' Uploads v_LocalFolder\v_LocalFile with STOR to the remote folder under the same name. It
    ''' logs the outcome and returns False if the local file is missing or writing the request
    ''' stream fails.
    ''' </summary>
    Private Function FTPUploadFile(v_User As String, v_Password As String, v_FTP_Server As String, v_RemoteFolder As String, v_LocalFile As String, v_LocalFolder As String)
        Dim requestDir As String
        Dim localFile As String
        Dim ftp_ok AS Boolean = True
        Dim message As String

        ' The remote path reuses the local file name, so the upload cannot rename the file.
        requestDir = ReturnRemoteFileName(v_FTP_Server, v_RemoteFolder, v_LocalFile)
        localFile = v_LocalFolder & "\" & v_LocalFile
        If File.Exists(localFile) Then
            Dim request1 As System.Net.FtpWebRequest = System.Net.WebRequest.Create(requestDir)
            request1.Credentials = New System.Net.NetworkCredential(v_User, v_Password)
            request1.KeepAlive = false
            request1.UseBinary = true
            request1.Timeout = -1
            request1.Method = "STOR"

            ' The whole file is read into memory and written to the request stream in one call.
            Dim v_file_bytes() As Byte = File.ReadAllBytes(localFile)

            Try
                Dim outRequest As System.IO.Stream = request1.GetRequestStream()
                outRequest.Write(v_file_bytes, 0, v_file_bytes.Length)
                outRequest.Close()
                outRequest.Dispose()
            Catch ex As Exception
                ftp_ok = False
            End Try
            request1 = Nothing
        Else
            ' A missing local file sends no request and is logged as a failed upload.
            ftp_ok = False
        End If

        message = vbNewLine & "** FAILED **"
        If ftp_ok Then
            message = vbNewLine & "** SUCCESSFUL **"
        End If

        FTPLog("Connect URL: " & v_FTP_Server & vbNewLine & "User: " & v_User & vbNewLine & "From Local Folder: " & v_LocalFolder & vbNewLine & "File Name: " & v_LocalFile & vbNewLine & "To FTP Folder: " & v_RemoteFolder & "Upload " & message & vbNewLine)
        Return ftp_ok

    End Function
End Class
