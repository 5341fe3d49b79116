' Turns a line-based XML file into a pipe-separated name|value file, keeps mail settings under a
' current-user registry key, sends a test mail, and wires many form controls to a shared file
' picker, sorting routines and an error log. FlattenXML reads the source one line at a time and
' runs each character through a small state machine that fills a per-line table of names and
' values. It writes that table out, marks record ends, then rewrites its ByRef arguments so later
' processing reads the flattened file instead. The save button encodes the password before writing
' it, and Settings_Load_Email_Settings reverses that encoding, so the two must change together.
' The combo-box click handlers share gv_LastMouseClick, so two clicks within half a second open
' FileBrowser, and ErrorLog receives the exceptions caught in several methods here.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Net
Imports System.Net.Mail
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flattens the file named by v_FileName and, on return, rewrites all four ByRef arguments: the
    ''' file name points at the flattened file, the record end becomes the marker written after each
    ''' record, and the record start becomes the upper-cased first tag name of the last line that
    ''' began with the incoming v_RecordStart. The comparison upper-cases the source line, so
    ''' v_RecordStart must already be upper case to match anything.
    ''' </summary>
    Private Sub FlattenXML(ByRef v_FileName As String, ByRef v_RecordStart As String, ByRef v_RecordStartLen As Int16, _
                           ByRef v_RecordEnd As String, ByRef v_RecordEndLen As Int16)

        Dim v_StreamReader_Source As StreamReader
        Dim v_StreamWriter_Destination As StreamWriter
        Dim v_CharToRetain As Boolean
        Dim v_Char As Char

        Dim v_skip_column As Boolean

        Dim v_First_Line As String

        ' Per-line table of rows: column 1 holds a name and column 2 its value. Rows are filled
        ' from index 1 upward, so at most 500 rows fit on one line; index 0 only receives a value
        ' that arrives before any name has been stored.
        Dim v_Tags(500, 2) As String
        Dim v_Look_For_End_Column As Boolean
        Dim v_Look_For_End_Column_Char As Boolean
        Dim v_Look_Prior_To_End_Column As Boolean
        Dim v_CopyRecord As Boolean
        Dim v_Look_for_Value As Boolean

        Dim v_Col_Name As String
        ' Row of the last element name stored by the space handler; text that follows the tag's
        ' closing '>' is sent back to this row rather than to the attribute row.
        Dim v_Store_Col_Filter_Back_To_Col_Name_loc As Int16

        Dim v_Line_Length As Int32
        Dim v_Temp_String2 As String
        ' True after a bare tag name was stored by the '>' handler, so the next text goes to that
        ' row (v_loc) instead of back to the remembered element row.
        Dim v_Push_back_value As Boolean
        Dim v_FlattenedFileName As String

        v_Look_for_Value = True

        v_skip_column = False

        v_CharToRetain = False

        v_Look_For_End_Column = False

        v_CopyRecord = False

        v_Col_Name = ""

        v_Push_back_value = False

        ' The name returned by CheckFileDate, not the argument as passed, is the file opened
        ' below.
        v_FileName = CheckFileDate(v_FileName)

        ' The writer opens with append False, so each run replaces any earlier flattened output.
        v_FlattenedFileName = ReturnCorrectFileName("C:\FileFilter\%FF%\FlattenedXML.csv")
        v_StreamReader_Source = New System.IO.StreamReader(v_FileName)
        v_StreamWriter_Destination = New System.IO.StreamWriter(v_FlattenedFileName, False)

        v_First_Line = ""

        v_Look_For_End_Column_Char = False

        ' The Finally below closes both files also when a line fails to parse.
        Try
        ' Post-test loop: the body runs once even when the reader is already at the end of the
        ' stream.
        Do

            Dim lineOfData As String = v_StreamReader_Source.ReadLine
            'Get a line from the file
            ' An empty file gives Nothing, taken as an empty line.
            If lineOfData Is Nothing Then lineOfData = ""


            v_Line_Length = Len(lineOfData)

            Dim v_char_loc As Int32
            Dim v_loc As Int16

            v_char_loc = 0
            v_loc = 0
            v_Temp_String2 = ""

            v_Temp_String2 = ""
            v_Col_Name = ""
            v_Store_Col_Filter_Back_To_Col_Name_loc = 0
            ' These parse flags restart on every line, but v_Push_back_value, v_skip_column and
            ' v_First_Line carry over from the previous line.
            v_Look_For_End_Column = False
            v_Look_Prior_To_End_Column = False
            v_Look_for_Value = True
            v_Look_For_End_Column_Char = False

            ' Each character passes through the blocks below in order; a block that acts on it
            ' normally sets v_CopyRecord so later blocks skip it, and a character still marked
            ' v_CharToRetain is appended to v_Temp_String2. For <name>Bob</name>: '<' starts a
            ' name, '>' stores row 'name', 'Bob' is collected, the next '<' stores it as the
            ' value, and '/' suppresses the closing name, giving the row name|Bob.
            Do While v_char_loc < v_Line_Length

                v_CopyRecord = False
                v_CharToRetain = True
                v_char_loc = v_char_loc + 1

                ' Mid is 1-based, which is why the position is advanced before the read.
                v_Char = Mid(lineOfData, v_char_loc, 1)

                If v_CopyRecord = False Then 'Make sure this part is not too early in the logic. It makes sense to do this early though
                    ' A quote while a value is open, with collected text and after '=', closes an
                    ' attribute value and stores it on the current row; a quote met with nothing
                    ' collected opens a value instead.
                    If v_Char = Chr(34) Then 'Character is a "
                        If v_Look_For_End_Column = True And v_Temp_String2 <> "" Then 'Found an else where trying to find the end character
                            If v_Look_For_End_Column_Char = True Then
                                v_Look_For_End_Column = False 'Now found the end, so stop looking for it.
                                v_Look_Prior_To_End_Column = False
                                v_Look_for_Value = True
                                v_Tags(v_loc, 2) = v_Temp_String2
                                v_Look_For_End_Column_Char = False
                                v_Temp_String2 = ""
                                v_CharToRetain = False
                            End If
                        Else
                            v_Look_For_End_Column = True
                            v_CharToRetain = False
                        End If
                        v_CopyRecord = True
                    End If
                End If

                If v_CopyRecord = False Then
                    ' Start of a tag, or a space, while expecting a value and with no value open:
                    ' switch to reading a name, saving any text already collected as the value of
                    ' the current row first.
                    If (v_Char = "<" Or v_Char = " ") And v_Look_for_Value = True And v_Look_For_End_Column = False Then
                        v_Look_For_End_Column = False
                        v_Look_for_Value = False
                        v_Look_Prior_To_End_Column = True
                        v_CharToRetain = False
                        If v_Temp_String2 <> "" Then
                            v_Tags(v_loc, 2) = v_Temp_String2
                            v_Temp_String2 = ""
                        End If
                        v_CopyRecord = True
                    End If
                End If

                If v_CopyRecord = False Then
                    ' '<' ending an open value: the collected text goes to the remembered element
                    ' row when the previous name came from an attribute, otherwise to the current
                    ' row. Example: <item id="5">text</item> yields the rows item|text and item
                    ' id|5.
                    If v_Char = "<" And v_Look_For_End_Column = True Then
                        v_Look_For_End_Column = False
                        v_Look_for_Value = False
                        v_Look_Prior_To_End_Column = True
                        v_CharToRetain = False
                        If v_Temp_String2 <> "" Then
                            If v_Push_back_value = False And v_Store_Col_Filter_Back_To_Col_Name_loc > 0 Then
                                v_Tags(v_Store_Col_Filter_Back_To_Col_Name_loc, 2) = v_Temp_String2
                            Else
                                v_Tags(v_loc, 2) = v_Temp_String2
                            End If
                            v_Push_back_value = False
                            v_Temp_String2 = ""
                            v_CopyRecord = True
                        End If
                    End If
                End If


                If v_CopyRecord = False Then
                    ' '>' after a name opens the value. The name becomes a new row only when the
                    ' line is longer than the name plus its two brackets, so a line holding just
                    ' <record> adds no row.
                    If v_Char = ">" And v_Look_Prior_To_End_Column = True And v_Look_For_End_Column = False Then
                        v_Look_For_End_Column = True
                        v_Look_for_Value = True
                        v_Look_Prior_To_End_Column = False
                        v_skip_column = False
                        v_CharToRetain = False
                        If v_Temp_String2 <> "" Then
                            If v_Line_Length > (Len(v_Temp_String2) + 2) Then 'Cope if the first < is not preceeded by a space
                                v_loc = v_loc + 1
                                v_Tags(v_loc, 1) = v_Temp_String2
                                v_Temp_String2 = ""
                                v_Push_back_value = True
                            End If
                        End If
                        v_CopyRecord = True
                    End If
                End If

                If v_CopyRecord = False Then
                    ' '>' after an attribute value, or with no tag open, opens a value and
                    ' discards any text collected before it.
                    If v_Char = ">" And v_Look_Prior_To_End_Column = False And v_Look_For_End_Column = False Then 'Value is probably multiline
                        v_Look_For_End_Column = True
                        v_Look_for_Value = True
                        v_Look_Prior_To_End_Column = False
                        v_skip_column = False
                        v_CharToRetain = False
                        If v_Temp_String2 <> "" Then 'If value already written, then it is a multi line.
                            v_Temp_String2 = ""
                        End If
                        v_CopyRecord = True
                    End If
                End If

                If v_CopyRecord = False Then
                    ' A space inside a tag ends the element name: it is stored as a row, kept in
                    ' v_Col_Name for attribute names, and remembered as the row that later text
                    ' returns to.
                    If v_Char = " " And v_Look_Prior_To_End_Column = True And v_Look_For_End_Column = False Then
                        v_Look_For_End_Column = False
                        v_Look_for_Value = False
                        v_Look_Prior_To_End_Column = True
                        v_skip_column = False
                        v_CharToRetain = False
                        v_Col_Name = v_Temp_String2
                        If v_Temp_String2 <> "" Then
                            v_loc = v_loc + 1
                            v_Tags(v_loc, 1) = v_Temp_String2
                            v_Temp_String2 = ""
                            v_Store_Col_Filter_Back_To_Col_Name_loc = v_loc
                        End If
                        v_CopyRecord = True
                    End If
                End If

                If v_CopyRecord = False Then
                    ' '=' ends an attribute name: the row is named element, space, attribute (e.g.
                    ' 'item id'), and v_Look_For_End_Column_Char arms the quote handler to close
                    ' the value.
                    If v_Char = "=" And v_Look_Prior_To_End_Column = True And v_Look_For_End_Column = False Then
                        v_Look_For_End_Column = True
                        v_Look_for_Value = True
                        v_Look_Prior_To_End_Column = False
                        v_skip_column = False
                        v_CharToRetain = False
                        v_Look_For_End_Column_Char = True
                        If v_Temp_String2 <> "" Then
                            v_loc = v_loc + 1
                            If v_Col_Name <> "" Then v_Temp_String2 = v_Col_Name & " " & v_Temp_String2
                            v_Tags(v_loc, 1) = v_Temp_String2
                            v_Temp_String2 = ""
                        End If
                        v_CopyRecord = True
                        v_Push_back_value = False
                    End If
                End If

                If v_CopyRecord = False Then
                    ' '/' inside a tag sets v_skip_column, so the closing tag's name is not
                    ' collected; the next '>' or space inside a tag clears it.
                    If v_Char = "/" And v_Look_Prior_To_End_Column = True And v_Look_For_End_Column = False Then 'End of start tag
                        v_skip_column = True
                        v_CharToRetain = False
                    End If
                End If

                If v_CharToRetain = True And v_skip_column = False Then
                    ' A '<' is never collected as the first character, so names do not start with
                    ' it.
                    If v_Char = "<" And v_Temp_String2 = "" Then
                    Else
                        v_Temp_String2 = v_Temp_String2 & v_Char
                    End If
                End If

            Loop

            Dim v_i As Integer

            ' Upper-cased and left-trimmed only after parsing, so record markers match regardless
            ' of case or indentation while the output rows keep their original case.
            lineOfData = UCase(lineOfData.TrimStart(" "))

            If Strings.Left(lineOfData, v_RecordStartLen) = v_RecordStart Then
                ' Read before the loop below clears the table; each matching line overwrites it,
                ' so the last record start wins, and it stays empty if no line matches.
                v_First_Line = v_Tags(1, 1)
            End If

            For v_i = 1 To v_loc
                If v_Tags(v_i, 1) <> "" Then

                    If v_Tags(v_i, 2) = "" Then
                        v_Tags(v_i, 2) = ""
                    End If
                    ' Trailing blanks and commas are stripped: '5, ,' is unchanged by the first
                    ' trim, loses its last comma to give '5, ', and the trim on write leaves '5'.
                    v_Tags(v_i, 2) = v_Tags(v_i, 2).TrimEnd
                    v_Tags(v_i, 2) = v_Tags(v_i, 2).TrimEnd(",")

                    v_StreamWriter_Destination.WriteLine(v_Tags(v_i, 1) & "|" & v_Tags(v_i, 2).TrimEnd)
                    ' Rows are cleared after writing, because v_loc restarts at 0 on the next line
                    ' and stale names would otherwise be written again.
                    v_Tags(v_i, 1) = ""
                    v_Tags(v_i, 2) = ""
                End If
            Next

            ' The marker follows the rows of the record-end line, giving later processing a fixed
            ' record end.
            If Strings.Left(lineOfData, v_RecordEndLen) = v_RecordEnd Then
                v_StreamWriter_Destination.WriteLine("**FFRECEND**")
            End If

            ' Lets the form process pending messages between lines of a long file.
            DoEvents()

        Loop Until v_StreamReader_Source.EndOfStream

        Finally
        v_StreamReader_Source.Close()
        v_StreamWriter_Destination.Close()
        v_StreamReader_Source.Dispose()
        v_StreamWriter_Destination.Dispose()
        End Try

        ' From here the caller's variables describe the flattened file: its path, the fixed end
        ' marker and the upper-cased first tag, with lengths kept in step for the Strings.Left
        ' comparisons.
        v_FileName = v_FlattenedFileName

        v_RecordEnd = "**FFRECEND**"
        v_RecordEndLen = Len(v_RecordEnd)

        v_RecordStart = UCase(v_First_Line)
        v_RecordStartLen = Len(v_RecordStart)

    End Sub
    ''' <summary>
    ''' Keeps the copy button caption in step with the chosen line count; the '&amp;' makes C the
    ''' access key.
    ''' </summary>
    Private Sub NumericUpDown_LinesToDisplay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_LinesToDisplay.ValueChanged

        Button_Copy_Listbox_Grid_To_Clipboard.Text = "&Copy " & NumericUpDown_LinesToDisplay.Value & " lines to clipboard"

    End Sub
    ''' <summary>
    ''' Both options are cleared on every edit and set again only when the text is an existing
    ''' directory: a '^' in the path ticks directory search and, unless gv_ListAllFiles is set, the
    ''' carat option; a '}' does the same for the index option.
    ''' </summary>
    Private Sub ComboBox_File_To_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_File_To_Search.TextChanged

        CheckBox_Use_Carat.Checked = False
        CheckBox_Index_Search.Checked = False

        If IO.Directory.Exists(ComboBox_File_To_Search.Text) = True Then
            If ComboBox_File_To_Search.Text.IndexOf("^") > -1 Then
                CheckBox_Search_Directory.Checked = True
                If gv_ListAllFiles = False Then
                    CheckBox_Use_Carat.Checked = True
                End If
            End If
            If ComboBox_File_To_Search.Text.IndexOf("}") > -1 Then
                CheckBox_Search_Directory.Checked = True
                If gv_ListAllFiles = False Then
                    CheckBox_Index_Search.Checked = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends one message built from the current form fields rather than the saved registry values,
    ''' and nothing is sent when the To box is empty. With no Catch, a bad port or a send failure
    ''' propagates to the caller after the Finally disposes the message and client.
    ''' </summary>
    Private Sub Button_Settings_Email_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Settings_Email_Test.Click

        Dim v_Email As System.Net.Mail.MailMessage = New System.Net.Mail.MailMessage
        Dim SMTP As New System.Net.Mail.SmtpClient()

        Dim v_EmailBody As String
        Dim v_EmailSubject As String

        v_EmailSubject = "This is a test email from CyreRia"
        v_EmailBody = "This email was sent at " & DateTime.Now()

        ' The message and client are disposed also when nothing is sent or sending fails.
        Try
            If TextBox_Settings_Email_To.Text <> "" Then

                v_Email.From = New System.Net.Mail.MailAddress("filefilter@mail.example")
                v_Email.To.Add(TextBox_Settings_Email_To.Text)
                v_Email.Bcc.Add("filefilter@mail.example")
                v_Email.Subject = v_EmailSubject
                v_Email.Body = v_EmailBody

                ' Set before Credentials, because changing UseDefaultCredentials replaces the
                ' Credentials value.
                SMTP.UseDefaultCredentials = False

                ' The combo text is converted to Boolean for this comparison, so it must read True
                ' or False; other text throws.
                If ComboBox_Settings_Email_EnableSSL.Text = True Then
                    SMTP.EnableSsl = True
                Else
                    SMTP.EnableSsl = False
                End If

                SMTP.Credentials = New System.Net.NetworkCredential(TextBox_Settings_Email_UserName.Text, TextBox_Settings_Email_Password.Text)

                ' CInt throws on non-numeric text, so the port box must hold a number.
                SMTP.Port = CInt(TextBox_Settings_Email_PortNumber.Text)
                SMTP.Host = TextBox_Settings_Email_SMTPHost.Text


                SMTP.Send(v_Email)

            End If
        Finally
            v_Email.Dispose()
            SMTP.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Encodes the password and writes all five settings under one current-user key;
    ''' Settings_Load_Email_Settings reverses the encoding, so both must change together. Any
    ''' failure is logged rather than shown.
    ''' </summary>
    Private Sub Button_Settings_Email_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Settings_Email_Save.Click

        Dim v_RegistryKey As Microsoft.Win32.RegistryKey

        Dim v_char As Char
        Dim v_loc As Int32
        Dim v_temp_loc As Int32
        Dim v_pass As String = ""
        Dim v_rndInt As Int16

        If TextBox_Settings_Email_Password.Text <> "" Then

            ' Randomize seeds Rnd from the system timer, so the padding differs between saves.
            Randomize()
            For v_temp_loc = 1 To 4
                ' Rnd() * 93 stays below 93, so each padding character code is 33 to 125, a
                ' printable character.
                v_rndInt = Int(Rnd() * 93) + 33
                v_pass = v_pass & Chr(v_rndInt)
            Next

            ' Each character is shifted up by its 1-based position plus 4 and followed by one
            ' random filler. For 'ab', 'a' (97) becomes 102 'f' and 'b' (98) becomes 104 'h', so
            ' the stored text is four padding characters, f, filler, h, filler, then four more: 12
            ' in all.
            For v_loc = 1 To Len(TextBox_Settings_Email_Password.Text)
                ' take each character in turn
                v_char = Mid(TextBox_Settings_Email_Password.Text, v_loc, 1)
                ' and swap it for the character with equal value to it's position in string.
                v_pass = v_pass & Chr(Asc(v_char) + v_loc + 4)
                v_rndInt = Int(Rnd() * 93) + 33
                v_pass = v_pass & Chr(v_rndInt)
            Next

            For v_temp_loc = 1 To 4
                v_rndInt = Int(Rnd() * 93) + 33
                v_pass = v_pass & Chr(v_rndInt)
            Next

        End If

        Try

            ' Opened writable; when the key does not exist yet it is created and reopened below.
            v_RegistryKey = Registry.CurrentUser.OpenSubKey("Software\BRIVOVIA\EM", True)

            If v_RegistryKey Is Nothing Then
                ' The key returned by CreateSubKey is closed, and the key is reopened with write
                ' access.
                Registry.CurrentUser.CreateSubKey("Software\BRIVOVIA\EM").Close()
                v_RegistryKey = Registry.CurrentUser.OpenSubKey("Software\BRIVOVIA\EM", True)
            End If

            v_RegistryKey.SetValue("Un", TextBox_Settings_Email_UserName.Text)
            ' An empty password box leaves v_pass empty, so an empty value is saved and the loader
            ' restores nothing.
            v_RegistryKey.SetValue("Pd", v_pass)
            v_RegistryKey.SetValue("Pn", TextBox_Settings_Email_PortNumber.Text)
            v_RegistryKey.SetValue("Sh", TextBox_Settings_Email_SMTPHost.Text)
            v_RegistryKey.SetValue("Es", ComboBox_Settings_Email_EnableSSL.Text)

            v_RegistryKey.Close()
            v_RegistryKey.Dispose()

        Catch ex As Exception
            ErrorLog("Button_Settings_Email_Save_Click", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the email fields from the registry key, leaving a field unchanged when its value is
    ''' missing and doing nothing when the key is absent. The password box is only set when decoding
    ''' yields a non-empty result.
    ''' </summary>
    Private Sub Settings_Load_Email_Settings()


        Dim v_RegistryKey As Microsoft.Win32.RegistryKey

        Dim v_char As Char
        Dim v_loc As Int32

        Dim v_NewPassword As String
        Dim v_pass As String = ""
        Dim v_PassNew As String
        Dim v_pass2 As String = ""

        v_PassNew = ""
        v_NewPassword = ""

        Try

            v_RegistryKey = Registry.CurrentUser.OpenSubKey("Software\BRIVOVIA\EM", False)

            If v_RegistryKey Is Nothing Then
            Else

                If v_RegistryKey.GetValue("Un") Is Nothing Then
                Else
                    TextBox_Settings_Email_UserName.Text = v_RegistryKey.GetValue("Un")
                End If

                If v_RegistryKey.GetValue("Pd") Is Nothing Then
                Else
                    v_pass = v_RegistryKey.GetValue("Pd")
                End If

                If v_RegistryKey.GetValue("Pn") Is Nothing Then
                Else
                    TextBox_Settings_Email_PortNumber.Text = v_RegistryKey.GetValue("Pn")
                End If

                If v_RegistryKey.GetValue("Sh") Is Nothing Then
                Else
                    TextBox_Settings_Email_SMTPHost.Text = v_RegistryKey.GetValue("Sh")
                End If

                If v_RegistryKey.GetValue("Es") Is Nothing Then
                Else
                    ComboBox_Settings_Email_EnableSSL.Text = v_RegistryKey.GetValue("Es")
                End If

                v_RegistryKey.Close()
                v_RegistryKey.Dispose()

                If v_pass <> "" Then
                    ' Drops the four padding characters at each end: a 12-character value keeps
                    ' characters 5 to 8. A value shorter than eight gives Mid a negative length,
                    ' which throws and is logged by the Catch; exactly eight yields an empty
                    ' string and no password.
                    v_pass2 = Mid(v_pass, 5, Len(v_pass) - 8)
                    v_PassNew = ""
                End If

                If v_pass2 <> "" Then
                    For v_loc = 1 To Len(v_pass2)
                        ' Even positions hold the random fillers inserted after each character, so
                        ' only odd positions are kept: 'f?h?' gives 'fh'.
                        If v_loc / 2 = Int(v_loc / 2) Then
                        Else
                            v_PassNew = v_PassNew & Mid(v_pass2, v_loc, 1)
                        End If
                    Next
                End If

                If v_PassNew <> "" Then
                    ' Undoes the save shift: the character at position n loses n plus 4, so 'f'
                    ' (102) at position 1 gives 'a' and 'h' (104) at position 2 gives 'b'.
                    For v_loc = 1 To Len(v_PassNew)
                        ' take each character in turn
                        v_char = Mid(v_PassNew, v_loc, 1)
                        ' and swap it for the character with equal value to it's position in string.
                        v_NewPassword = v_NewPassword & Chr(Asc(v_char) - v_loc - 4)
                    Next
                    TextBox_Settings_Email_Password.Text = v_NewPassword
                End If

            End If

        Catch ex As Exception
            ErrorLog("Settings_Load_Email_Settings", ex.Message)
        End Try

    End Sub
    Private Sub CheckBox_Settings_Email_Hide_Password_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Settings_Email_Hide_Password.CheckedChanged

        ' When checked, the box shows '*' for each typed character.
        If CheckBox_Settings_Email_Hide_Password.Checked = False Then
            TextBox_Settings_Email_Password.PasswordChar = ""
        Else
            TextBox_Settings_Email_Password.PasswordChar = "*"
        End If

    End Sub

    Private Sub Button_GoToWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GoToWebSite.Click

        GoToWebSite()

    End Sub
    Private Sub Button_MediaFire_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MediaFire_Download.Click

        GoToWebSite()

    End Sub
    ''' <summary>
    ''' Shared by both buttons; the page is opened through Process.Start, and a failure is logged
    ''' instead of raised.
    ''' </summary>
    Private Sub GoToWebSite()

        Try

            System.Diagnostics.Process.Start("http://www.filefilter.example/FileFilter.php")

        Catch ex As Exception
            ErrorLog("GoToWebSite", ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Shows a file picker and returns the chosen path. It returns "" when the dialog is
    ''' cancelled.
    ''' </summary>
    Private Function FileBrowser()

        ' The single *.* filter allows any file type, and the dialog result is not checked:
        ' FileName is read instead.
        Dim v_open_fic As New OpenFileDialog()

        v_open_fic.Filter = " |*.*"
        v_open_fic.Title = "Choose a file"
        v_open_fic.ShowDialog()

        Return v_open_fic.FileName

    End Function
    Private Sub ComboBox_File_To_Search_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_File_To_Search.MouseClick

        Dim v_FileName As String

        ' Acts as a double-click test: the picker opens only when the previous click, on this or
        ' any other control stamping gv_LastMouseClick, was under 500 ms ago. Clicks at 0.000 s
        ' and 0.300 s: now minus 500 ms is -0.200 s, earlier than 0.000 s, so the picker opens.
        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_File_To_Search.Text = v_FileName
            End If
        End If

        ' Stamped after the test, so each click is compared with the one before it.
        gv_LastMouseClick = System.DateTime.Now

    End Sub

    Private Sub ComboBox_List_To_Find_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_List_To_Find.MouseClick

        Dim v_FileName As String

        ' Same 500 ms test as the file-to-search box, sharing the same timestamp.
        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_List_To_Find.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub

    Private Sub ComboBox_File_Name_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_File_Name.MouseClick

        Dim v_FileName As String

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_File_Name.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub

    Private Sub ComboBox_Header_File_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_Header_File.MouseClick

        Dim v_FileName As String

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_Header_File.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub
    ''' <summary>
    ''' Uses the control's own double-click event, so no timing check is needed here.
    ''' </summary>
    Private Sub TextBox_Rename_File_To_Use_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox_Rename_File_To_Use.MouseDoubleClick

        Dim v_FileName As String
        v_FileName = FileBrowser()
        If v_FileName <> "" Then
            TextBox_Rename_File_To_Use.Text = v_FileName
        End If

    End Sub
    Private Sub TextBox_Split_A_File_Name_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox_Split_A_File_Name.MouseDoubleClick

        Dim v_FileName As String
        Dim v_FileNameArray() As String

        v_FileName = FileBrowser()

        If v_FileName <> "" Then
            ' Elements 0 and 1 of the result are joined for the directory box and element 2 fills
            ' the name box, so the result must have at least three elements.
            v_FileNameArray = ReturnPathDetails(v_FileName)
            TextBox_Split_A_File_Name.Text = v_FileNameArray(2)
            TextBox_Directory_Name.Text = v_FileNameArray(0) + v_FileNameArray(1)
        End If

    End Sub

    Private Sub ComboBox_Source_File_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_Source_File.MouseClick

        Dim v_FileName As String

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_Source_File.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub
    Private Sub ComboBox_Required_Associated_File_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_Required_Associated_File.MouseClick

        Dim v_FileName As String

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_Required_Associated_File.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub
    Private Sub ComboBox_Destination_File_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_Destination_File.MouseClick

        Dim v_FileName As String

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_Destination_File.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub
    Private Sub ComboBox_Copy_FTP_File_To_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_Copy_FTP_File_To.MouseClick

        Dim v_FileName As String

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_Copy_FTP_File_To.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub
    Private Sub ComboBox_FTP_Required_Associated_File_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_FTP_Required_Associated_File.MouseClick

        Dim v_FileName As String

        'Only process the directory change whern uploading data..

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            ' The picker is skipped while the direction button shows the download label, so this
            ' field is only changed for the other direction.
            If Button_FTP_Download_Upload.Text <> "Data direction = Download" Then
                v_FileName = FileBrowser()
                If v_FileName <> "" Then
                    ComboBox_FTP_Required_Associated_File.Text = v_FileName
                End If
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub
    Private Sub ComboBox_FTP_File_List_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_FTP_File_List.MouseClick

        Dim v_FileName As String

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_FTP_File_List.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub
    Private Sub ComboBox_FTP_Output_to_file_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox_FTP_Output_to_file.MouseClick

        Dim v_FileName As String

        If System.DateTime.Now.AddMilliseconds(-500) < gv_LastMouseClick Then
            v_FileName = FileBrowser()
            If v_FileName <> "" Then
                ComboBox_FTP_Output_to_file.Text = v_FileName
            End If
        End If

        gv_LastMouseClick = System.DateTime.Now

    End Sub
    ''' <summary>
    ''' When macro recording is on, the routine's name is passed to Macro_Output_Button before the
    ''' routine runs.
    ''' </summary>
    Private Sub Button_File_Sort_Results_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_File_Sort_Results.Click

        If gv_macro_record = True Then
            Macro_Output_Button("File_Sort_Results_Click")
        End If
        File_Sort_Results_Click()

    End Sub
    ''' <summary>
    ''' Sorts the results list in place: items are copied out, sorted with Array.Sort's default
    ''' string comparison and written back by index, so the item count never changes. An empty list
    ''' gives a zero-length array and both loops are skipped.
    ''' </summary>
    Private Sub File_Sort_Results_Click()

        SearchingOn()

        Dim v_Array_Results(ListBox_Results.Items.Count - 1) As String
        Dim v_RowCount As Int32

        For v_RowCount = 0 To ListBox_Results.Items.Count - 1

            v_Array_Results(v_RowCount) = ListBox_Results.Items(v_RowCount)

        Next

        Array.Sort(v_Array_Results)

        For v_RowCount = 0 To ListBox_Results.Items.Count - 1

            ListBox_Results.Items(v_RowCount) = v_Array_Results(v_RowCount)

        Next

        SearchingOff()

    End Sub
    Private Sub Button_Filter_Sort_Grid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Filter_Sort_Grid.Click

        If gv_macro_record = True Then
            Macro_Output_Button("Filter_Sort_Grid_Click")
        End If
        Filter_Sort_Grid_Click()

    End Sub
    ''' <summary>
    ''' Sorts the grid below its fixed top rows: row 0 is never sorted, and row 1 is also kept when
    ''' a header line is set. Unfilled slots stay Nothing and Array.Sort places Nothing first, so
    ''' with v_StartRow 2 the two empty slots land at indices 0 and 1 and the copy-back from index 2
    ''' writes only real rows.
    ''' </summary>
    Private Sub Filter_Sort_Grid_Click()

        WorkingOn()

        Dim v_Array_Results(ListBox_Grid.Items.Count - 1) As String
        Dim v_RowCount As Int32
        Dim v_StartRow As Int16

        v_StartRow = 1
        If NumericUpDown_Header_Line.Value > 0 Then v_StartRow = 2

        For v_RowCount = v_StartRow To ListBox_Grid.Items.Count - 1

            v_Array_Results(v_RowCount) = ListBox_Grid.Items(v_RowCount)

        Next

        Array.Sort(v_Array_Results)

        For v_RowCount = v_StartRow To ListBox_Grid.Items.Count - 1

            ListBox_Grid.Items(v_RowCount) = v_Array_Results(v_RowCount)

        Next

        WorkingOff()

    End Sub

    ''' <summary>
    ''' Appends a four-line entry: timestamp, the process name followed by gv_macro_running, the
    ''' message, and a blank separator line. The writer opens in append mode, so the log grows
    ''' across runs.
    ''' </summary>
    Private Sub ErrorLog(ByVal v_Process, ByVal v_ErrorMessage)

        Try

            Dim v_streamwrite As New StreamWriter("C:\FileFilter\Logs\Errors.txt", True)

            v_streamwrite.WriteLine(DateTime.Now.ToString())
            v_streamwrite.WriteLine(v_Process & " " & gv_macro_running)
            v_streamwrite.WriteLine(v_ErrorMessage)
            v_streamwrite.WriteLine()

            v_streamwrite.Close()
            v_streamwrite.Dispose()

        Catch

            'If we cannot write to the log file, then don't worry. E.g. can't save to c drive.

        End Try

    End Sub
    ''' <summary>
    ''' Follows the same pattern as the other sort buttons: the routine's name is recorded when
    ''' macro recording is on, then the routine runs.
    ''' </summary>
    Private Sub Button_File_Sort_By_Date_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_File_Sort_By_Date.Click

        If gv_macro_record = True Then
            Macro_Output_Button("File_Sort_By_Date_Click")
        End If
        File_Sort_By_Date_Click()

    End Sub

End Class
