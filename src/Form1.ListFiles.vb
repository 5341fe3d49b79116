' Walks one directory's files matching a pattern, drops files by creation date and by extension,
' and either lists them in ListBox_Results (folder/file list mode, optionally as CSV rows) or
' passes each one to Search_File for content searching, then recurses into subfolders when asked.
' Every option is read from the form's checkboxes and pickers on each file, so changing them
' mid-run affects the remaining files. The shared flag gv_stop ends both the file loop and the
' subfolder loop once set, for example when the match limit is hit. In index-search mode each
' matching file is read as an index whose "word|number" lines point to numbered data files, and
' only data files holding a listed word are passed to Search_File.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception from GetFiles, the folder header or the per-file work is logged under
    ''' "ListFiles" and ends this call, so the rest of this folder and its subfolders are skipped
    ''' while the caller's loop carries on with sibling folders.
    ''' </summary>
    Private Sub ListFiles(ByVal v_pattern As String, ByVal v_dir_info As DirectoryInfo)
        Dim v_detail_info As String = ""
        Dim v_display_detail_info As String = ""


        Dim v_display_folder As String = ""

        Dim v_look_at_file As Boolean = True
        Dim v_print As Boolean = True

        Dim v_list_of_files As FileInfo()

        ' An empty pattern means every file in the folder.
        If v_pattern = "" Then
            v_pattern = "*.*"
        End If

        If (CheckBox_File_Folder_List.Checked = True And CheckBox_Display_Short_File_Name.Checked = False) Or CheckBox_CSV.Checked Then
            v_print = False
        End If

        'Only look at the search index files
        If CheckBox_Index_Search.Checked = True Then
            ' Index search replaces any pattern the user gave, so only files whose names start
            ' with "}" are taken, and recursive calls inherit the same pattern.
            v_pattern = "}" + "*.*"
        End If

        Try
            v_list_of_files = v_dir_info.GetFiles(v_pattern)

            ' In list mode a folder header is emitted once per directory before its files, even
            ' when none of its files end up listed.
            If CheckBox_File_Folder_List.Checked = True Then
                v_display_folder = "<FOLDER>"

                If CheckBox_CSV.Checked = True Then
                    v_display_folder = v_display_folder + ","
                End If

                ' Without short names the header is dropped, since each file line then carries its
                ' full path, which already includes the folder.
                If CheckBox_Display_Short_File_Name.Checked = False Then
                    v_display_folder = ""
                Else
                    ' For a folder named Docs with CSV and short names on, the header so far is
                    ' "<FOLDER>,Docs".
                    v_display_folder = v_display_folder + v_dir_info.Name
                End If

                If CheckBox_CSV.Checked = True Then
                    If CheckBox_Display_Short_File_Name.Checked = True Then
                        If CheckBox_Display_File_Created_Date.Checked = True Then
                            ' CSV puts date and time in separate columns; taking the first 8
                            ' characters of TimeOfDay turns 14:05:09.1234567 into "14:05:09".
                            v_display_folder = v_display_folder + "," + CStr(v_dir_info.CreationTime.Date)
                            v_display_folder = v_display_folder + "," + Microsoft.VisualBasic.Left(v_dir_info.CreationTime.TimeOfDay.ToString, 8)
                        End If

                        If CheckBox_Display_File_Updated_Date.Checked = True Then
                            v_display_folder = v_display_folder + "," + CStr(v_dir_info.LastWriteTime.Date)
                            v_display_folder = v_display_folder + "," + Microsoft.VisualBasic.Left(v_dir_info.LastWriteTime.TimeOfDay.ToString, 8)
                        End If
                    End If

                Else
                    ' In plain-text mode the folder dates go on their own line, which is added
                    ' before the folder name line.
                    v_display_detail_info = ""
                    If v_display_folder <> "" Then ' folder checkbox may made the variable "" so, check if "" and added charaters
                        If CheckBox_Display_File_Created_Date.Checked = True Then
                            v_display_detail_info = "Created: " + CStr(v_dir_info.CreationTime) + " "
                        End If

                        If CheckBox_Display_File_Updated_Date.Checked = True Then
                            v_display_detail_info = v_display_detail_info + "Updated: " + v_dir_info.LastWriteTime.ToString + " "
                        End If
                    End If
                End If

                If v_display_detail_info <> "" Then
                    ListBox_Results.Items.Add(v_display_detail_info)
                End If

                If v_display_folder <> "" Then
                    ListBox_Results.Items.Add(v_display_folder)
                End If
            End If

            ' gv_stop is checked before each file, so a stop set by the match limit below takes
            ' effect at the next file.
            For Each v_file In v_list_of_files
                If gv_stop Then
                    Exit For
                End If

                ' Reset per file because the previous file may have left it False.
                v_look_at_file = True

                ' The date filter applies only when both Use_Date and Search_Directory are
                ' checked.
                If CheckBox_Use_Date.Checked = True And CheckBox_Search_Directory.Checked = True Then
                    ' A reversed range is swapped and written back to the pickers, so the form
                    ' shows the corrected range; a throwaway DateTimePicker holds the end value
                    ' during the swap.
                    If DateTimePicker_Start.Value > DateTimePicker_End.Value Then
                        Dim v_x As New DateTimePicker
                        v_x.Value = DateTimePicker_End.Value
                        DateTimePicker_End.Value = DateTimePicker_Start.Value
                        DateTimePicker_Start.Value = v_x.Value
                        v_x.Dispose()
                    End If


                    Dim v_earlier As Short
                    Dim v_later As Short

                    'Earlier = 1 or Later = -1 means the file date is outside the date range
                    v_earlier = DateTime.Compare(DateTimePicker_Start.Value.Date, v_file.CreationTime.Date)
                    ' The start side compares dates only, the end side compares the full end value
                    ' with the file's date at midnight: with start 2 Mar and end 10 Mar, a file
                    ' created 1 Mar gives v_earlier = 1 and is skipped, one created 10 Mar is
                    ' kept.
                    v_later = DateTime.Compare(DateTimePicker_End.Value, v_file.CreationTime.Date)

                    If v_earlier = 1 Or v_later = -1 Then
                        v_look_at_file = False
                    End If

                End If

                If v_look_at_file Then
                    Dim v_extension As String
                    ' Upper-casing makes the extension test case-insensitive, so "photo.Jpg" is
                    ' excluded like "PHOTO.JPG".
                    v_extension = UCase(v_file.Extension)

                    If (v_extension = ".EXE" Or v_extension = ".ZIP" Or v_extension = ".RAR" _
                        Or v_extension = ".JPG" Or v_extension = ".PNG" Or v_extension = ".BMP" _
                        Or v_extension = ".GIF" Or v_extension = ".TIF" Or v_extension = ".MP3" _
                        Or v_extension = ".PDF" Or v_extension = ".DB") Then
                        ' This exclusion only stops content searching; in list mode the flag is
                        ' set back to True below, so these files are still listed.
                        v_look_at_file = False
                    End If

                    'Short or long file name(path)?
                    Dim v_file_name As String
                    If CheckBox_Display_Short_File_Name.Checked Then
                        v_file_name = v_file.Name
                    Else
                        v_file_name = v_file.FullName
                    End If

                    ' The detail text is rebuilt for every file; list mode shows it as its own
                    ' line, search mode hands it to Search_File.
                    v_display_detail_info = ""

                    'Add other detail now
                    If CheckBox_Display_File_Created_Date.Checked = True Then
                        v_display_detail_info = "Created: " + CStr(v_file.CreationTime) + " "
                    End If

                    If CheckBox_Display_File_Updated_Date.Checked = True Then
                        v_display_detail_info = v_display_detail_info + "Updated: " + v_file.LastWriteTime.ToString + " "
                    End If

                    If CheckBox_Display_File_Size.Checked Then
                        v_display_detail_info = v_display_detail_info + "Bytes: " + v_file.Length.ToString + " "
                    End If

                    If CheckBox_File_Folder_List.Checked Then
                        v_look_at_file = True
                        ' An empty find box lists every file that passed the date filter.
                        If ComboBox_List_To_Find.Text <> "" Then
                            Dim v_found_item As String = ""
                            Dim v_check As String
                            Dim v_check2 As String

                            ' Case-insensitive matching upper-cases both the file name here and
                            ' each search item below.
                            If CheckBox_Case_Sensitive.Checked = False Then
                                v_check = UCase(v_file.Name)
                            Else
                                v_check = v_file.Name
                            End If

                            ' Without phrase search the box holds the path of a list file whose
                            ' trimmed lines are each looked for inside the file name; if that path
                            ' does not exist, v_look_at_file stays True and every file is listed
                            ' with no <FOUND> line.
                            If CheckBox_Search_For_Phrase.Checked = False Then
                                If File.Exists(ComboBox_List_To_Find.Text) Then
                                    v_look_at_file = False
                                    ' The list file is reopened and read again for every file in
                                    ' the folder.
                                    Dim v_sr As New StreamReader(ComboBox_List_To_Find.Text)
                                    ' Stops at the first matching line, so <FOUND> shows that
                                    ' entry. An empty list file matches nothing.
                                    Do Until v_look_at_file Or v_sr.EndOfStream
                                        v_found_item = v_sr.ReadLine.Trim

                                        If CheckBox_Case_Sensitive.Checked = False Then
                                            v_check2 = UCase(v_found_item)
                                        Else
                                            v_check2 = v_found_item
                                        End If

                                        ' A blank line in the list matches any name, because
                                        ' IndexOf of an empty string returns 0, but no <FOUND>
                                        ' line follows since v_found_item is then empty.
                                        If (v_check.IndexOf(v_check2) > -1) Then
                                            v_look_at_file = True
                                        End If
                                    Loop
                                    v_sr.Close()
                                    v_sr.Dispose()
                                End If

                            Else 'phrase search checked - look for the phrase within the file name
                                v_found_item = ComboBox_List_To_Find.Text

                                ' For a file "Report.txt" and phrase "port" without case
                                ' sensitivity, "REPORT.TXT".IndexOf("PORT") is 2, so the file is
                                ' kept.
                                If v_check.IndexOf(If(CheckBox_Case_Sensitive.Checked, v_found_item, UCase(v_found_item))) = -1 Then
                                    v_look_at_file = False
                                End If
                            End If

                            'only add found item if the file was found here
                            If v_look_at_file = True And CheckBox_Display_Item_Found.Checked = True And Not v_found_item = "" Then
                                ListBox_Results.Items.Add("<FOUND>" + v_found_item)
                            End If
                        End If

                        If v_look_at_file Then
                            If CheckBox_Search_Directory.Checked = True And CheckBox_Display_Directory_Path.Checked = True Then
                                v_detail_info = v_dir_info.FullName
                            End If

                            If v_file_name <> "" Then
                                v_detail_info = v_file_name
                            End If

                            ' Plain mode writes the detail line above the file line; CSV mode
                            ' folds everything into one row, for example "<FILE>,a.txt,1024" when
                            ' only size is checked.
                            If CheckBox_CSV.Checked = False Then
                                If v_display_detail_info <> "" Then
                                    ListBox_Results.Items.Add(v_display_detail_info)
                                End If
                            Else
                                v_detail_info = "<FILE>," + v_detail_info

                                If CheckBox_Display_File_Created_Date.Checked = True Then
                                    v_detail_info = v_detail_info + "," + CStr(v_file.CreationTime.Date)
                                    v_detail_info = v_detail_info + "," + Microsoft.VisualBasic.Left(v_file.CreationTime.TimeOfDay.ToString, 8)
                                End If

                                If CheckBox_Display_File_Updated_Date.Checked = True Then
                                    v_detail_info = v_detail_info + "," + CStr(v_file.LastWriteTime.Date)
                                    v_detail_info = v_detail_info + "," + Microsoft.VisualBasic.Left(v_file.LastWriteTime.TimeOfDay.ToString, 8)
                                End If

                                If CheckBox_Display_File_Size.Checked = True Then
                                    v_detail_info = v_detail_info + "," + v_file.Length.ToString
                                End If
                            End If

                            If v_detail_info <> "" Then
                                ListBox_Results.Items.Add(v_detail_info)
                            End If

                            ' The running count lives in the label text, so it must hold a number
                            ' (such as "0") before the run starts or CDbl throws and the folder is
                            ' abandoned.
                            Label_Matches_Count.Text = CDbl(Label_Matches_Count.Text) + 1

                            'Limit test
                            If (CDbl(Label_Matches_Count.Text) = NumericUpDown_LimitMatches.Value) Then
                                gv_stop = True
                            End If

                            ' v_detail_info is declared outside the loop, so it is cleared for the
                            ' next file.
                            v_look_at_file = False
                            v_detail_info = ""
                        End If
                    Else
                        If v_look_at_file = True Then
                            If CheckBox_Index_Search.Checked = False Then
                                'start - not searching for phrase in files using a search index
                                If gv_CustomerVersion And gv_ProVersion = False Then
                                    If CDbl(Label_Matches_Count.Text) > gv_LineLimit Then
                                        gv_LineLimitReached = True
                                    End If
                                End If
                                ' gv_LineLimitReached is never cleared in this method, so once set
                                ' every later file in this run is skipped.
                                If gv_LineLimitReached = False Then
                                    Search_File(v_file.FullName, v_file_name, v_display_detail_info, v_dir_info.FullName, v_file.Length)
                                End If
                            Else
                                'start - searching for phrase in files using a search index
                                Dim v_file_size As Long = 0
                                Dim v_file_locn As Integer
                                Dim v_data_folder As String
                                Dim v_text As String = ""

                                Dim v_tag As String = ""
                                Dim v_data_file As String = ""

                                Dim v_index_file As String
                                Dim v_sr_index As StreamReader

                                Dim v_at_end As Boolean
                                Dim v_file_count As Integer
                                Dim v_path_elements() As String
                                Dim v_sr_data As StreamReader
                                Dim v_file_name_in_line As String
                                Dim v_word As String

                                Dim v_info() As String

                                Dim v_info2() As String

                                Dim v_left As String
                                Dim v_text_start As Integer

                                ' SearchListFile(False) gives the path of the word list, read one
                                ' word per line below.
                                v_index_file = SearchListFile(False)

                                v_at_end = False

                                v_path_elements = ReturnPathDetails(v_file.FullName)
                                ' The data folder is built from the first two path parts; its
                                ' FileCount.txt holds the number of numbered data files on its
                                ' first line.
                                v_data_folder = v_path_elements(0) + v_path_elements(1)

                                'get number of files
                                v_sr_index = New StreamReader(v_data_folder + "\" + "FileCount.txt")
                                ' The line is converted implicitly to Integer; non-numeric text
                                ' throws here, outside the inner Try, so the outer handler logs it
                                ' and the folder is abandoned.
                                v_file_count = v_sr_index.ReadLine
                                v_sr_index.Close()

                                ' Slots 1 to v_file_count match the data file numbers; each
                                ' collects "|word" for every listed word found for that file.
                                ReDim v_info(v_file_count)

                                'get searchable words for file type
                                v_sr_index = New StreamReader(v_index_file)
                                ' The index file's first line is a name suffix used to build data
                                ' file names; the rest are "word|number" lines ending in CR LF.
                                v_sr_data = New StreamReader(v_file.FullName)

                                'find the file name (the 1st line)
                                v_file_name_in_line = v_sr_data.ReadLine

                                ' The text read below starts after the first line, so matching
                                ' starts at its offset 0.
                                v_text_start = 0

                                Try

                                    If CheckBox_Case_Sensitive.Checked = False Then
                                        v_text = UCase(v_sr_data.ReadToEnd)
                                    Else
                                        v_text = v_sr_data.ReadToEnd
                                    End If

                                    ' Each word from the list is searched through the whole index
                                    ' text, collecting every occurrence, not just the first.
                                    Do
                                        If CheckBox_Case_Sensitive.Checked = False Then
                                            v_word = UCase(v_sr_index.ReadLine)
                                        Else
                                            v_word = v_sr_index.ReadLine
                                        End If

                                        Dim v_item As Integer = v_text_start
                                        Dim v_loc As Integer
                                        Dim v_cr As Integer
                                        v_at_end = False
                                        Do
                                            v_loc = v_text.IndexOf(v_word, v_item)

                                            If v_loc > -1 Then
                                                v_cr = v_text.IndexOf(ChrW(13), v_loc)

                                                ' Mid is 1-based, hence v_loc + 1; the length runs
                                                ' through the CR. For text "CAT|3" CR LF "DOG|7" CR
                                                ' LF and word DOG, v_loc is 7, v_cr is 12, v_left is
                                                ' "DOG|7" plus CR, and slot 7 gains "|DOG".
                                                v_left = Mid(v_text, v_loc + 1, 1 + v_cr - v_loc)
                                                v_info2 = v_left.Split("|")

                                                ' Only an exact word before "|" at a line start
                                                ' counts, so looking for CAT skips a "CATALOG|..."
                                                ' and a "BOBCAT|..." line.
                                                If v_word = v_info2(0) And (v_loc = 0 OrElse v_text.Chars(v_loc - 1) = ControlChars.Lf) Then
                                                    v_file_locn = CInt(v_info2(1))
                                                    v_info(v_file_locn) = v_info(v_file_locn) + "|" + v_info2(0)
                                                End If

                                                ' Skipping CR and LF resumes the search at the start
                                                ' of the next line, e.g. at offset 14 in the example
                                                ' above.
                                                v_item = v_cr + 2 '13 then 10

                                            Else
                                                v_at_end = True
                                            End If
                                        Loop Until v_at_end = True
                                    Loop Until v_sr_index.EndOfStream

                                    ' Only data files with at least one matched word are searched;
                                    ' the rest are never opened.
                                    For i = 1 To v_file_count
                                        If v_info(i) <> "" Then
                                            'make an index file for only the files that are a match

                                            '1st write to the index of matched items file
                                            Dim v_sw_index As New StreamWriter("C:\FileFilter\" + gv_folder + "\" + "IndexedSearchItems.txt")

                                            v_info2 = v_info(i).Split("|")

                                            For j = 1 To v_info2.Count - 1
                                                v_sw_index.WriteLine(v_info2(j))
                                            Next

                                            v_sw_index.Close()
                                            v_sw_index.Dispose()

                                            ' Lets the form process pending messages between data
                                            ' files, keeping it responsive during long index
                                            ' searches.
                                            DoEvents()

                                            'Transfer file search for lines that contain the word required
                                            v_data_file = v_data_folder + "\" + i.ToString.PadLeft(5, "0") + "." + v_file_name_in_line

                                            v_file_size = GetFileSize(v_data_file)
                                            If CheckBox_Display_Short_File_Name.Checked Then
                                                v_file_name = GetFileName(v_data_file)
                                            Else
                                                v_file_name = GetFileFullName(v_data_file)
                                            End If

                                            'limit of adds of lines
                                            If gv_CustomerVersion And gv_ProVersion = False Then
                                                If CDbl(Label_Matches_Count.Text) > gv_LineLimit Then
                                                    gv_LineLimitReached = True
                                                End If
                                            End If
                                            If gv_LineLimitReached = False Then
                                                Search_File(v_data_file, v_file_name, v_display_detail_info, v_dir_info.FullName, v_file_size)
                                            End If
                                        End If
                                    Next

                                Catch ex As Exception
                                    ' Errors inside the index search are logged under their own
                                    ' tag and the loop moves on to the next file; Finally closes
                                    ' both readers either way.
                                    ErrorLog("ListFiles Try '1", ex.Message)
                                Finally
                                    v_sr_index.Close()
                                    v_sr_index.Dispose()

                                    v_sr_data.Close()
                                    v_sr_data.Dispose()
                                End Try
                                'end - searching for phrase in files using a search index
                            End If
                        End If
                    End If
                End If
            Next

            v_list_of_files = Nothing

            ' Subfolders are searched depth-first with the same pattern, checking gv_stop before
            ' each one.
            If CheckBox_Search_Sub_Directories.Checked Then
                Dim v_list_of_directories As DirectoryInfo() = v_dir_info.GetDirectories()

                For Each v_directory In v_list_of_directories 'sub folder
                    If gv_stop Then
                        Exit For
                    End If

                    ListFiles(v_pattern, v_directory)
                Next

                v_list_of_directories = Nothing
            End If

        Catch ex As Exception
            ErrorLog("ListFiles", ex.Message)
        Finally
            ' Runs after every folder, including failed ones, so the form processes pending
            ' messages between folders.
            DoEvents()
        End Try
    End Sub

End Class
