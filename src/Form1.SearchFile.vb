' Searches one file for the match list set on the form and hands its text to Search_File_Begin.
' Small files are read whole; files over 150,000,000 bytes are read in chunks of about 30 MB,
' forwards or backwards, with each cut placed at a record marker. After a chunked pass the text
' gathered in Temp.txt is copied to Temp2.txt and searched again with a blank phrase list, with
' the form's options saved first and put back afterwards. The Utilities region holds helpers that
' pick the list file, stage recent files in the working folder, and reflow single-line XML files
' into one element per line.
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing happens for a size of zero or less. With the caret option on, the list is first
    ''' narrowed to a range of lines taken from the file name, and if no line falls in that range
    ''' the file is not searched.
    ''' </summary>
    Private Sub Search_File(ByVal v_file_to_search As String, ByVal v_file_to_display As String, ByVal v_info_to_display As String, ByVal v_directory_to_display As String, ByVal v_file_size As Long)

        'added function to cache the file and use some parts of it rather than use the system version

        Dim f1 As String = ""
        Dim v_match_end As Boolean
        Dim v_stop As Boolean = False
        ' Ends the chunk loop. It is set for the last chunk, on a stop request, or when a
        ' first-match rule is met.
        Dim v_stopv4 As Boolean
        Dim v_searchnumber As Integer
        Dim v_found_count As Integer
        Dim v_end_str As String
        Dim v_first_time As Boolean
        Dim v_records_per_line As Boolean
        Dim v_one_rec_per_line As Boolean
        Dim v_memory_buff As Integer
        Dim v_read_size As Integer
        Dim v_page As String
        Dim v_page_number As Short
        Dim v_number_of_pages As Short
        ' Byte offset in the file where the next chunk starts; in a backwards search it moves down
        ' toward zero.
        Dim v_interval As Long
        ' Stays False only when the caret filter ran and kept no list lines, and then no search is
        ' done.
        Dim v_first_pass As Boolean
        Dim v_rfile As String
        Dim v_search1 As String
        Dim v_temp_found_count As Integer
        Dim v_line_start As String = ""
        Dim v_line_end As String = ""
        Dim v_just_case As String
        ' True after a chunked pass of any file other than Temp2.txt. It starts the second pass
        ' over Temp2.txt further down.
        Dim v_model_matcher As Boolean = False
        Dim stream1 As Stream = Nothing

        v_found_count = 0
        v_page_number = 0
        v_end_str = ""
        v_search1 = ""
        v_page = ""
        v_searchnumber = 0
        v_model_matcher = False
        v_first_time = True
        v_rfile = ""
        v_just_case = ""
        v_temp_found_count = 0
        v_first_pass = True
        v_match_end = v_stop
        ' These two settings are read here so they can be put back before the second pass.
        v_records_per_line = CheckBox_ResultsOnSingleLine.Checked
        v_one_rec_per_line = CheckBox_OneRecordPerLine.Checked
        ' Saved because the chunked pass clears ComboBox_MatchList; it is restored for the second
        ' pass.
        v_search1 = ComboBox_MatchList.Text
        Button_Use_Highlighted_File.Visible = False
        If v_file_size > 0 Then
            If CheckBox_Use_Carat.Checked And v_file_to_search.IndexOf("^") > -1 Then
                Dim v_matcher() As String = v_file_to_search.Split("^")
                v_first_pass = False
                ' The fields after splitting on the caret are indexed from zero. The third field
                ' is the range start and the fourth is the range end, and at least five fields are
                ' needed. For example, "a^b^C^F^e" gives a range of "C" to "F".
                If v_matcher.Count > 4 Then
                    v_line_start = v_matcher(2)
                    v_line_end = v_matcher(3)
                    Dim v_case_sensitive As Boolean = CheckBox_Case_Sensitive.Checked
                    Dim v_location As String = ""
                    Try
                        ' With False passed, the counter in SearchListFile is not moved and the
                        ' Index and TempList branches are skipped.
                        v_location = SearchListFile(False)
                        Dim reader As New StreamReader(v_location)
                        ' StreamWriter created from a path overwrites any earlier TempList.txt.
                        Dim writer As New StreamWriter("C:\FileFilter\" & gv_folder & "\TempList.txt")
                        Dim v_list_line As String = ""
                        Do
                            v_list_line = reader.ReadLine
                            ' The range is inclusive, and lines are compared as whole strings.
                            ' With "C" to "F", "Dog" is kept, but "G" and "F1" are not, because
                            ' "F1" sorts after "F".
                            If v_list_line >= v_line_start And v_list_line <= v_line_end Then
                                writer.WriteLine(v_list_line)
                                v_first_pass = True
                            End If
                        Loop Until reader.EndOfStream
                        reader.Close()
                        reader.Dispose()
                        writer.Close()
                        writer.Dispose()
                    Catch ex As Exception
                        ErrorLog("Search_File 1", ex.Message)
                    End Try
                    ' Writes back the value the checkbox had before the list was filtered.
                    CheckBox_Case_Sensitive.Checked = v_case_sensitive
                    DoEvents()
                End If
            End If
            If v_first_pass Then
                Dim v_checker As Boolean
                'look to see whether a section of text is to be pulled out of the file
                v_checker = False
                ' CheckFileDate is skipped only when the name holds both a caret and a closing
                ' brace.
                If v_file_to_search.IndexOf("^") = -1 Or v_file_to_search.IndexOf("}") = -1 Then
                    v_file_to_search = CheckFileDate(v_file_to_search)
                End If

                XMLFileCheck(v_file_to_search, "")
                If Not CheckBox_Display_File_Name.Checked Then v_file_to_display = ""

                ' The label text is turned into an Integer here. It is the count before this file,
                ' so the count for this file alone can be worked out at the end.
                v_searchnumber = Label_Matches_Count.Text
                Label_Searching_File.Text = v_file_to_display
                Label_Searching_File.Visible = True
                DoEvents()
                Try
                    ' Files above this size are read in chunks; smaller ones are loaded whole with
                    ' ReadAllText.
                    If v_file_size > 150000000 Then
                        ' The Temp.txt of an earlier search goes first, as it is copied to Temp2.txt at 330.
                        If System.IO.File.Exists("C:\FileFilter\" & gv_folder & "\Temp.txt") Then
                            System.IO.File.Delete("C:\FileFilter\" & gv_folder & "\Temp.txt")
                        End If
                        ' Temp2.txt is the input of the second pass, so searching it must not
                        ' start yet another pass.
                        If v_file_to_search = "C:\FileFilter\" & gv_folder & "\Temp2.txt" Then
                            v_model_matcher = False
                        Else
                            v_model_matcher = True
                        End If
                        ComboBox_MatchList.Text = ""
                        ' The buffer is declared with this upper bound, so it holds one byte more
                        ' than is ever read into it.
                        v_memory_buff = 30000128
                        v_read_size = v_memory_buff
                        v_page_number = 0
                        stream1 = New FileStream(v_file_to_search, FileMode.Open, FileAccess.Read)
                        If CheckBox_SearchBackwards.Checked Then
                            ' A backwards search starts with the last full buffer-length of the
                            ' file.
                            v_interval = v_file_size - v_memory_buff
                        Else
                            v_interval = 0
                        End If
                        Do
                            Dim buffer(v_memory_buff) As Byte
                            Dim MyString1 As New StringBuilder
                            v_page_number = v_page_number + 1
                            If CheckBox_SearchBackwards.Checked = False Then
                                ' Estimated page total for the label. For example, a
                                ' 70,000,000-byte file on page 1 gives Int(70,000,000 /
                                ' 30,000,128) + 1 = 3.
                                v_number_of_pages = Int((v_file_size - v_interval) / v_memory_buff) + v_page_number
                            Else
                                ' Example: a 50,000,000-byte file starts at 19,999,872, and
                                ' Int(0.667 + 0.99) + 1 = 2 pages.
                                v_number_of_pages = Int(v_interval / v_memory_buff + 0.99) + v_page_number
                            End If
                            Label_Searching_File.Text = (v_file_to_search & " " & v_page_number & " of " & v_number_of_pages)
                            Label_Searching_File.Visible = True
                            Label_Searching_For.Text = ("Loading file segment " & v_page_number & " of " & v_number_of_pages)
                            Label_Searching_For.Visible = True
                            v_first_time = True
                            DoEvents()
                            Refresh()

                            If CheckBox_SearchBackwards.Checked = False Then
                                ' Forward reads stop at the end of the file. The chunk is trimmed
                                ' to the bytes left and marked as the last one.
                                If (v_read_size + v_interval) > v_file_size Then
                                    v_read_size = v_file_size - v_interval
                                    v_stopv4 = True
                                End If
                            Else
                                ' Once the start offset goes below zero, the chunk is trimmed so
                                ' that it still ends at the same place, and it reads from offset
                                ' 0. For example, an offset of -9,999,756 gives a read of
                                ' 30,000,128 - 9,999,756 = 20,000,372 bytes.
                                If (v_interval < 0) Then
                                    v_read_size = v_read_size + v_interval
                                    v_interval = 0
                                    v_stopv4 = True
                                End If
                            End If
                            Dim v_last_place As Long
                            v_last_place = v_read_size
                            stream1.Seek(v_interval, SeekOrigin.Begin)
                            stream1.Read(buffer, 0, v_read_size)
                            ' ASCII decoding gives one character per byte, so character positions
                            ' in f1 are also byte offsets from v_interval. Bytes above 127 become
                            ' '?'.
                            MyString1.Append(System.Text.Encoding.ASCII.GetString(buffer, 0, v_read_size))
                            f1 = MyString1.ToString
                            Dim line As Integer
                            Dim line_char As String
                            If CheckBox_SearchBackwards.Checked = False Then
                                If ComboBox_End_Of_Record.Text <> "" Then
                                    line_char = (UCase(ComboBox_End_Of_Record.Text))
                                Else
                                    line_char = vbCr
                                End If
                                ' Both the chunk and the marker are upper-cased, so the last
                                ' marker in the chunk is found regardless of case.
                                line = (UCase(f1)).LastIndexOf(line_char, Len(f1) - 1)
                                ' If the marker is missing (-1) or sits at index 0, or this is
                                ' the last chunk, the whole chunk is used and v_last_place stays
                                ' v_read_size, so the next chunk starts right after this one.
                                If line > 0 And Not v_stopv4 Then
                                    'if line start = -1 look for the end of line characters and if greater than that then read that if not then read line start
                                    Dim line_start1 As Integer = f1.IndexOf(ControlChars.Cr, line)
                                    ' When no carriage return follows the marker, the page is cut
                                    ' just after the marker itself.
                                    If line_start1 = -1 Then line_start1 = line + Len(line_char)
                                    v_page = Strings.Left(f1, line_start1)
                                    ' The next chunk starts at the marker's offset. The marker and
                                    ' the text after it are read again and searched as part of
                                    ' that chunk.
                                    v_last_place = line
                                Else
                                    v_page = (f1)
                                End If
                            Else
                                If ComboBox_Start_Of_Record.Text <> "" Then
                                    line_char = (UCase(ComboBox_Start_Of_Record.Text))
                                Else
                                    line_char = vbCr
                                End If
                                ' The chunk is cut at the first start-of-record marker, matched
                                ' regardless of case. The text before it is read again as the end
                                ' of the next, earlier chunk, so a record is not split. The last
                                ' chunk, which reaches the start of the file, is used whole.
                                line = (UCase(f1)).IndexOf(line_char)
                                If line > 0 And Not v_stopv4 Then
                                    v_page = (Strings.Mid(f1, line + 1))
                                    ' Subtracting this from the offset makes the next, earlier
                                    ' chunk end exactly at this marker. For example, an offset of
                                    ' 19,999,872 with the marker at 500 moves the offset to
                                    ' -9,999,756.
                                    v_last_place = v_read_size - line
                                Else
                                    v_page = (f1)
                                End If

                            End If
                            ' A stop request still lets the current chunk be searched, because the
                            ' last chunk always passes the check below.
                            If gv_stop Then
                                v_stopv4 = True
                            End If
                            ' A full-length chunk or the last chunk is searched; a shorter chunk
                            ' that is not the last one is passed over.
                            If MyString1.Length >= v_memory_buff Or v_stopv4 Then
                                XMLFileCheck(v_file_to_search, v_page)
                                DoEvents()
                                Refresh()
                                Search_File_Begin(v_file_to_search, v_file_to_display, v_info_to_display, v_directory_to_display, v_page, v_checker, v_model_matcher, v_end_str, v_line_start, v_line_end, v_read_size)
                                MyString1 = Nothing : buffer = Nothing
                                ' When v_checker is True at this point and the first-match and
                                ' phrase options are both on, reading stops and the global stop
                                ' flag is raised.
                                If v_checker And CheckBox_Display_First_Match.Checked AndAlso CheckBox_Search_For_Phrase.Checked Then
                                    v_stopv4 = True
                                    gv_stop = True
                                End If
                                If CheckBox_Display_First_Match_All.Checked And gv_Not_Found_List_Number > 0 Then
                                    ' GetFileSize returns 0 for a missing file as well as an empty
                                    ' one, so either case ends the loop.
                                    If GetFileSize("C:\FileFilter\" & gv_folder & "\Notfound" & gv_Not_Found_List_Number - 1 & ".txt") = 0 Then
                                        v_stopv4 = True
                                    End If
                                End If
                            End If
                            ' The offset moves by the part of the chunk that was used, so any text
                            ' after the cut is read again.
                            If CheckBox_SearchBackwards.Checked = False Then
                                v_interval = v_interval + v_last_place
                            Else
                                v_interval = v_interval - v_last_place
                            End If
                        Loop Until (v_stopv4)
                        stream1.Close() : stream1.Dispose()
                    Else
                        GC.Collect()
                        ' The double negation comes down to reading the file only when it exists.
                        If (Not System.IO.File.Exists(v_file_to_search) = False) Then
                            v_model_matcher = False
                            f1 = System.IO.File.ReadAllText(v_file_to_search)
                            Search_File_Begin(v_file_to_search, v_file_to_display, v_info_to_display, v_directory_to_display, f1, v_checker, v_model_matcher, v_end_str, v_line_start, v_line_end, v_file_size)
                            f1 = ""
                        End If
                    End If
                    If CheckBox_File_DisplayFoundCount.Checked And v_model_matcher = False Then
                        ' The label text is turned back into a number. The difference is the
                        ' number of matches this file added, for example 57 - 50 = 7.
                        v_temp_found_count = Label_Matches_Count.Text - v_searchnumber
                        If v_temp_found_count > 0 Then
                            ListBox_Results.Items.Add("<FOUND>," & v_temp_found_count)
                            v_searchnumber = 0
                        End If
                    End If
                    ' Second pass: the form's options are saved, then the phrase, record and list
                    ' fields are cleared, and Temp2.txt is searched with a blank SearchList.txt
                    ' before everything is put back.
                    If v_model_matcher = True Then
                        Dim v_srev As Boolean = CheckBox_SearchBackwards.Checked
                        Dim v_indent As Boolean = CheckBox_Indent.Checked
                        Dim v_match As String = ComboBox_List_To_Find.Text
                        Dim v_add As String = ComboBox_Additional_Phrase.Text
                        Dim v_add1 As String = ComboBox_Additional_Phrase1.Text
                        Dim v_start1 As String = ComboBox_Start_Of_Record.Text
                        Dim v_end1 As String = ComboBox_End_Of_Record.Text
                        ' Backwards search and indent are turned off so the second pass reads
                        ' Temp2.txt forwards.
                        CheckBox_SearchBackwards.Checked = False
                        CheckBox_Indent.Checked = False
                        CheckBox_ResultsOnSingleLine.Checked = v_records_per_line
                        CheckBox_OneRecordPerLine.Checked = v_one_rec_per_line
                        If v_search1 <> "" Then
                            ComboBox_MatchList.Text = v_search1
                            v_match = ComboBox_List_To_Find.Text
                            ComboBox_List_To_Find.Text = ""
                            ComboBox_Additional_Phrase.Text = ""
                            ComboBox_Additional_Phrase1.Text = ""
                            ComboBox_Start_Of_Record.Text = ""
                            ComboBox_End_Of_Record.Text = ""
                        End If
                        ' The real SearchList.txt is moved aside to SearchList.bak, and it is
                        ' moved back after the nested search.
                        If System.IO.File.Exists("C:\FileFilter\" & gv_folder & "\SearchList.txt") Then
                            CheckForOldFile("C:\FileFilter\" & gv_folder & "\SearchList.bak")
                            System.IO.File.Move("C:\FileFilter\" & gv_folder & "\SearchList.txt", "C:\FileFilter\" & gv_folder & "\SearchList.bak")
                        End If
                        Dim save_file As String = "C:\FileFilter\" & gv_folder & "\SearchList.txt"
                        Dim writer As New StreamWriter(save_file, False)
                        writer.WriteLine("")
                        writer.Close()
                        writer.Dispose()

                        v_model_matcher = False
                        ' While this is False, SearchListFile skips the not-found-list branch, so
                        ' the nested pass does not move gv_Not_Found_List_Number.
                        gv_Not_Found_List_Use = False
                        CheckForOldFile("C:\FileFilter\" & gv_folder & "\Temp2.txt")
                        ' File.Copy throws if Temp.txt is missing. That is caught below and
                        ' logged, so the nested pass and the restore steps that follow are
                        ' skipped.
                        System.IO.File.Copy("C:\FileFilter\" & gv_folder & "\Temp.txt", "C:\FileFilter\" & gv_folder & "\Temp2.txt", True)

                        ' Temp2.txt takes the non-second-pass branch whatever its size, so this
                        ' recursion goes only one level deep.
                        Search_File("C:\FileFilter\" & gv_folder & "\Temp2.txt", v_file_to_display, v_info_to_display, v_directory_to_display, GetFileSize("C:\FileFilter\" & gv_folder & "\Temp2.txt"))
                        gv_Not_Found_List_Use = True

                        CheckBox_SearchBackwards.Checked = v_srev
                        CheckBox_Indent.Checked = v_indent
                        ComboBox_List_To_Find.Text = v_match
                        ComboBox_Additional_Phrase.Text = v_add
                        ComboBox_Additional_Phrase1.Text = v_add1
                        ComboBox_Start_Of_Record.Text = v_start1
                        ComboBox_End_Of_Record.Text = v_end1
                        If System.IO.File.Exists("C:\FileFilter\" & gv_folder & "\SearchList.bak") Then
                            CheckForOldFile("C:\FileFilter\" & gv_folder & "\SearchList.txt")
                            System.IO.File.Move("C:\FileFilter\" & gv_folder & "\SearchList.bak", "C:\FileFilter\" & gv_folder & "\SearchList.txt")
                        End If
                    End If
                    v_end_str = ""

                Catch ex As UnauthorizedAccessException

                Catch ex As Exception
                    ErrorLog("Search_File", ex.Message)
                    ' A chunk that throws would otherwise leave the file open.
                    If stream1 IsNot Nothing Then stream1.Close()
                End Try

            End If
        End If
        GC.Collect()
    End Sub

#Region " Utilities"

    ''' <summary>
    ''' Returns 0 when the file does not exist, so callers cannot tell a missing file from an empty
    ''' one.
    ''' </summary>
    Private Function GetFileSize(ByVal MyFilePath As String) As Long
        GetFileSize = 0
        If System.IO.File.Exists(MyFilePath) Then
            Dim f1 As New System.IO.FileInfo(MyFilePath)
            GetFileSize = f1.Length
        End If
    End Function

    ''' <summary>
    ''' When using the original file is not chosen, a file outside the working folder that was
    ''' written within the last 9 hours is searched from a copy in gv_folder. The copy is refreshed
    ''' only when it is missing or differs in length or write time, and its path is returned instead
    ''' of the original.
    ''' </summary>
    Private Function CheckFileDate(ByVal v_file_to_search As String) As String
        ReturnCorrectFileName(v_file_to_search)
        If CheckBox_Use_Original_File.Checked = False Then
            Dim f As New System.IO.FileInfo(v_file_to_search)
            Dim v_date As TimeSpan = DateTime.Now - f.LastWriteTime
            If f.DirectoryName <> "C:\FileFilter\" & gv_folder AndAlso v_date.TotalHours < 9 Then
                TextBox_Searching.Text = "Copying..."
                Dim v_file_f1 As String = "C:\FileFilter\" + gv_folder + "\" + f.Name
                If System.IO.File.Exists(v_file_f1) = True Then
                    Dim s As New System.IO.FileInfo(v_file_f1)
                    ' VB evaluates this as (f.Length = s.Length) = False, so the copy is redone
                    ' when the lengths differ or the write times are not equal.
                    If f.Length = s.Length = False Or DateTime.Compare(f.LastWriteTime, s.LastWriteTime) = 0 = False Then
                        CheckForOldFile(v_file_f1)
                        System.IO.File.Copy(v_file_to_search, v_file_f1, True)
                    End If
                Else
                    CheckForOldFile(v_file_f1)
                    System.IO.File.Copy(v_file_to_search, v_file_f1, True)
                End If
                v_file_to_search = v_file_f1
                TextBox_Searching.Text = "Searching..."
            End If
        End If
        Return v_file_to_search
    End Function

    Private Function GetFileName(ByVal MyFilePath As String) As String
        Dim f1 As New System.IO.FileInfo(MyFilePath)
        Return (f1.Name)
    End Function

    Private Function GetFileFullName(ByVal MyFilePath As String) As String
        Dim f1 As New System.IO.FileInfo(MyFilePath)
        Return (f1.FullName)
    End Function

    ''' <summary>
    ''' Either date is included only if its checkbox is ticked. The dates are turned into text with
    ''' the current culture's format, and each part ends with a space.
    ''' </summary>
    Private Function GetFileInfo(ByVal MyFilePath As String) As String

        Dim f As New System.IO.FileInfo(MyFilePath)
        Dim v_file_info As String = ""
        Dim v_file_update_create As String = f.CreationTime
        Dim v_file_update_last As String = f.LastWriteTime
        If CheckBox_Display_File_Created_Date.Checked Then v_file_info = "Created: " + v_file_update_create + " "
        If CheckBox_Display_File_Updated_Date.Checked Then v_file_info = v_file_info + "Updated: " + v_file_update_last + " "
        Return v_file_info
    End Function

    ''' <summary>
    ''' Reads at most the first 2048 bytes and returns True when they hold no carriage return,
    ''' meaning the file has no line breaks and needs reflowing. An empty file also returns True.
    ''' </summary>
    Private Function PrettyRequired(ByVal v_file_to_search As String)
        Dim v_Memory_Buff As Integer = 30000128
        Dim buffer2(v_Memory_Buff) As Byte
        Dim v_Pos As Short = 2048
        Dim v_pretty As Boolean = False
        Dim stream0 As Stream = New FileStream(v_file_to_search, FileMode.Open, FileAccess.Read)
        Dim v_length As Long = GetFileSize(v_file_to_search)
        If v_length < v_Pos Then v_Pos = v_length
        stream0.Read(buffer2, 0, v_Pos)
        ' The whole buffer is decoded, but only the bytes read can hold a carriage return, because
        ' the rest stay zero.
        Dim v_test As String = System.Text.Encoding.ASCII.GetString(buffer2)
        If v_test.IndexOf(ControlChars.Cr) = -1 Then v_pretty = True
        stream0.Close() : stream0.Dispose()
        Return v_pretty
    End Function

    ''' <summary>
    ''' Loads the file as XML and saves it to a new XMLtemp file under a random number, then sets
    ''' the ByRef path to that file. If loading or saving throws, PrettyXML2 does the reflow and
    ''' sets the path itself.
    ''' </summary>
    Private Sub PrettyXML(ByRef v_file_to_search As String)

        Dim xp0 As New XmlDocument
        Dim v_file_to_search2 As String
        Randomize()
        ' Gives a file name number from 0 to 999,999,999. Any old file with the same name is
        ' deleted first.
        Dim random2 As Integer = Int(Rnd() * 1000000000)
        Try
            If System.IO.File.Exists("C:\FileFilter\" & gv_folder & "\XMLtemp" & random2 & ".txt") Then System.IO.File.Delete("C:\FileFilter\" & gv_folder & "\XMLtemp" & random2 & ".txt")
            v_file_to_search2 = "C:\FileFilter\" & gv_folder & "\XMLtemp" & random2 & ".txt"
            xp0.Load(v_file_to_search)
            xp0.Save(v_file_to_search2)
        Catch ex As Exception
            PrettyXML2(v_file_to_search)
            v_file_to_search2 = v_file_to_search
        Finally
            xp0 = Nothing
        End Try
        v_file_to_search = v_file_to_search2

    End Sub

    ''' <summary>
    ''' Splits text into one line per closing tag. A small state moves from 0 to 1 on '&lt;', from 1
    ''' to 2 on '/', and back to 0 on '&gt;' while emitting the text gathered so far. For example,
    ''' "&lt;a&gt;&lt;b&gt;x&lt;/b&gt;&lt;c/&gt;" gives the lines "&lt;a&gt;&lt;b&gt;x&lt;/b&gt;"
    ''' and "&lt;c/&gt;".
    ''' </summary>
    Private Sub PrettyXML2(ByRef v_file_to_search)

        'Version 1.3

        Dim c As String
        Dim i_len As Short
        Dim i_max As Integer
        Dim i_pos As Short
        Dim v_file_to_search2 As String
        Dim ElementName As String = ""
        Dim element_index As Int16 = 0
        Randomize()
        Dim random2 As Integer = Int(Rnd() * 1000000000)

        If System.IO.File.Exists("C:\FileFilter\" & gv_folder & "\XMLtemp" & random2 & ".txt") Then System.IO.File.Delete("C:\FileFilter\" & gv_folder & "\XMLtemp" & random2 & ".txt")
        v_file_to_search2 = "C:\FileFilter\" & gv_folder & "\XMLtemp" & random2 & ".txt"
        With New System.IO.StreamWriter(System.IO.File.OpenWrite(v_file_to_search2))
            Dim ElementNameBuilder As New System.Text.StringBuilder
            Dim OutputLine As New System.Text.StringBuilder
            Dim x As New FileStream(v_file_to_search, FileMode.Open, FileAccess.Read)
            Dim CurrentBlock As String
            Using x 'as system.io.filestream
                x.Position = 0
                Using _stream As System.IO.BinaryReader = New System.IO.BinaryReader(x)
                    ' The Double result is rounded into an Integer, and the loop runs once more
                    ' than that. Reads past the end return no characters, so the extra passes add
                    ' nothing.
                    i_max = _stream.BaseStream.Length / 32000
                    For j As Integer = 0 To i_max
                        CurrentBlock = New String(_stream.ReadChars(32000))

                        i_len = Len(CurrentBlock)
                        For i As Short = 1 To i_len
                            c = Mid(CurrentBlock, i, 1)
                            ' Carriage returns and line feeds are dropped from the input, so the
                            ' only line breaks in the output are the ones added here.
                            If c <> vbLf And c <> vbCr Then ElementNameBuilder.Append(c)
                            If c = ">" And element_index = 2 Then
                                element_index = 0
                                ElementName = ElementNameBuilder.ToString()
                                ElementName = ElementName.TrimStart(" ")
                                OutputLine.Append(ElementName + vbCrLf)
                                i_pos = i_pos + 1
                                ElementNameBuilder.Length = 0
                            End If
                            If c = "/" And element_index = 1 Then element_index = 2
                            If c = "<" And element_index = 0 Then
                                element_index = 1
                            End If

                            ' The output is flushed after every 32,000 lines so OutputLine does
                            ' not grow without limit. Assigning Nothing resets the count to 0.
                            If i_pos > 32000 Then .Write(OutputLine.ToString) : OutputLine.Length = 0 : i_pos = Nothing
                        Next
                        DoEvents()
                        ' Setting the loop variable to its limit ends the block loop after this
                        ' block.
                        If gv_stop Then j = i_max
                    Next
                End Using ' _stream
            End Using ' x
            ' Any text after the last closing tag is written out as a final line.
            ElementName = ElementNameBuilder.ToString()
            ElementName = ElementName.TrimStart(" ")
            If ElementName <> "" Then OutputLine.Append(ElementName + vbCrLf) : i_pos = i_pos + 1
            If i_pos > 0 Then .Write(OutputLine.ToString)
            .Close()
            ElementNameBuilder = Nothing
            OutputLine = Nothing
        End With
        v_file_to_search = v_file_to_search2

    End Sub

    ' code to do an integrity check to avoid crashes if a file is being updated
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)> _
    Private Function IsFileOpen(ByVal filename As String) As Boolean
        Try
            System.IO.File.Open(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None).Close()
            FileClose(1)
            Return False
        Catch
            Return True
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Picks the list source by checkbox priority. With v_update True, the indexed list, then the
    ''' caret TempList, are checked first. The not-found branch, used only while
    ''' gv_Not_Found_List_Use is set, moves the counter on each update call. For example, counter 0
    ''' returns the combo text and becomes 1, then the next call returns Notfound0.txt and the
    ''' counter becomes 2.
    ''' </summary>
    Private Function SearchListFile(ByRef v_update)

        If CheckBox_Index_Search.Checked And v_update = True Then
            SearchListFile = "C:\FileFilter\" & gv_folder & "\IndexedSearchItems.txt"
        ElseIf CheckBox_Use_Carat.Checked And v_update = True Then
            SearchListFile = "C:\FileFilter\" & gv_folder & "\TempList.txt"
        ElseIf CheckBox_Search_For_Phrase.Checked Then
            SearchListFile = "C:\FileFilter\" & gv_folder & "\SearchList.txt"
        ElseIf CheckBox_Display_First_Match_All.Checked And gv_Not_Found_List_Use Then
            If gv_Not_Found_List_Number = 0 Then
                SearchListFile = ComboBox_List_To_Find.Text
            Else
                SearchListFile = "C:\FileFilter\" & gv_folder & "\Notfound" & gv_Not_Found_List_Number - 1 & ".txt"
            End If
            If v_update = True Then gv_Not_Found_List_Number = gv_Not_Found_List_Number + 1
        Else
            SearchListFile = ComboBox_List_To_Find.Text
        End If
    End Function

#End Region

End Class
