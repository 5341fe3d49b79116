' Handles the results side of the search form: the results and grid list boxes, the scratch pad,
' opening files and folders, copying listed files to an output folder, and the check boxes that
' show or hide search options. MatchList, TrimString and TrimLine are text helpers for the search
' code and work with 1-based Mid positions. Several button handlers first write a routine name
' through Macro_Output_Button when gv_macro_record is set, then call a separate routine of that
' same name that does the work. Shared state is kept in gv_ fields such as gv_stop,
' gv_Output_To_File and the match list.
Option Explicit On
Imports System.IO
Imports System.Security.AccessControl


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "CheckString"
    ''' <summary>
    ''' Returns True when the line passes the match list. An empty list (gv_MatchListCount of -1)
    ''' lets every line pass. gv_MatchListCount is the last index, not a count, so the loop runs
    ''' from 0 to it inclusive. When case is ignored, only the line is uppercased; the list entries
    ''' are compared as stored. Example with leftmost ticked: the line "ERROR disk" and the entry
    ''' "ERROR" give IndexOf 0, so the result is True. The line "disk ERROR" gives 5, so that entry
    ''' does not match.
    ''' </summary>
    Private Function MatchList(ByVal v_txt As String)
        ' normally send in a line to check
        Dim v_rc As Boolean = True
        Dim v_temp As Integer

        If CheckBox_Case_Sensitive.Checked = False Then
            v_txt = UCase(v_txt)
        End If

        ' Starts at False only when there is a list, so any single matching entry is enough and
        ' the first hit ends the loop.
        If gv_MatchListCount > -1 Then
            v_rc = False
            For i = 0 To gv_MatchListCount
                v_temp = v_txt.IndexOf(gv_MatchList(i))
                If v_temp > -1 Then
                    If CheckBox_MatchListLeftmost.Checked = False Then
                        v_rc = True
                        Exit For
                    Else   'Part comes at the beginning of the line
                        ' IndexOf gives the first occurrence, so an entry only counts here when
                        ' that first occurrence is at position 0.
                        If v_temp = 0 Then
                            v_rc = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        Return v_rc
    End Function
#End Region

#Region "TrimStrings"
    ''' <summary>
    ''' Takes its arguments ByRef, so the caller's text (trimmed at its end) and its start position
    ''' (moved back to the line start) are both changed. It returns the text from the start of the
    ''' line that holds v_first_char through v_last_char, with leading blanks, tabs and line breaks
    ''' skipped. Example with "ab" &amp; Lf &amp; "cd", v_first_char 5 and v_last_char 5:
    ''' LastIndexOf finds the Lf at 0-based index 2, and adding 1 gives 3, the Lf's own 1-based
    ''' position. The loop moves on to 4, and Mid returns "cd".
    ''' </summary>
    Private Function TrimString(ByRef v_txt, ByRef v_first_char, ByRef v_last_char)
        Dim v_rc As Boolean = True

        ' sometimes the end of the date is carriage return line feed. This does not work and needs to be cleaned up
        v_txt = v_txt.trimend(vbCrLf)

        If v_first_char > 1 Then
            ' Converts between the 1-based Mid position and the 0-based LastIndexOf index. When
            ' there is no earlier Lf, the result is -1 + 1 = 0, and the clamp below turns that
            ' into 1.
            v_first_char = v_txt.lastindexof(ControlChars.Lf, v_first_char - 1) + 1
        End If

        If v_first_char < 1 Then
            v_first_char = 1
        End If

        ' Mid past the end of the text returns an empty string, so this loop stops at the end of
        ' the text even when it is all whitespace.
        Do While Mid(v_txt, v_first_char, 1) = vbCr Or Mid(v_txt, v_first_char, 1) = vbTab Or Mid(v_txt, v_first_char, 1) = vbLf Or Mid(v_txt, v_first_char, 1) = " "
            v_first_char = v_first_char + 1
        Loop

        ' Gives an empty result when the skipped whitespace reaches or passes v_last_char,
        ' including the case where both are equal.
        If v_last_char > v_first_char Then
            Return Mid(v_txt, v_first_char, (v_last_char - v_first_char) + 1)
        Else
            Return ""
        End If
    End Function
#End Region

#Region "TrimLine"

    ''' <summary>
    ''' Does the same line-start search and leading-whitespace skip as TrimString, but takes its
    ''' arguments ByVal, so the caller's values are left alone. It also does not trim the end of the
    ''' text, and it skips only blanks, CR and LF, not tabs.
    ''' </summary>
    Private Function TrimLine(ByVal v_txt, ByVal v_first_char, ByVal v_last_char)
        ' used to trim some strings
        Dim v_rc As Boolean = True

        If v_first_char > 1 Then
            v_first_char = v_txt.LastIndexOf(ControlChars.Lf, v_first_char - 1) + 1
        End If

        If v_first_char < 1 Then
            v_first_char = 1
        End If

        Do While Mid(v_txt, v_first_char, 1) = vbCr Or Mid(v_txt, v_first_char, 1) = vbLf Or Mid(v_txt, v_first_char, 1) = " "
            v_first_char = v_first_char + 1
        Loop

        If v_last_char > v_first_char Then
            Return Mid(v_txt, v_first_char, (v_last_char - v_first_char) + 1)
        Else
            Return ""
        End If
    End Function

#End Region

    ''' <summary>
    ''' Switches the form between single-file and directory searching. Only directory mode shows the
    ''' file-type, date-range, path-display and folder-list options. Leaving directory mode also
    ''' unticks File_Folder_List and Use_Carat, so those settings cannot stay active while hidden.
    ''' Entering directory mode does not show Use_Carat again.
    ''' </summary>
    Private Sub CheckBox_Search_Directory_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_Search_Directory.CheckedChanged
        ' determines whether we want to search a folder or a file

        If CheckBox_Search_Directory.Checked = True Then
            Label_File_to_Search.Text = "Directory to search"
            CheckBox_Search_Sub_Directories.Visible = True


            Button_Clear_Search_File_Types.Visible = True
            ComboBox_Search_File_Types.Visible = True
            Label_Search_File_Types.Visible = True

            Label_Start_Date.Visible = True
            Label_End_Date.Visible = True
            DateTimePicker_Start.Visible = True
            DateTimePicker_End.Visible = True
            CheckBox_Use_Date.Visible = True


            CheckBox_Display_Directory_Path.Visible = True


            CheckBox_File_Folder_List.Visible = True

        Else
            Label_File_to_Search.Text = "File to search"
            CheckBox_Search_Sub_Directories.Visible = False

            Button_Clear_Search_File_Types.Visible = False
            ComboBox_Search_File_Types.Visible = False
            Label_Search_File_Types.Visible = False

            Label_Start_Date.Visible = False
            Label_End_Date.Visible = False
            DateTimePicker_Start.Visible = False
            DateTimePicker_End.Visible = False
            CheckBox_Use_Date.Visible = False


            CheckBox_Display_Directory_Path.Visible = False


            CheckBox_File_Folder_List.Visible = False
            CheckBox_File_Folder_List.Checked = False

            CheckBox_Use_Carat.Visible = False
            CheckBox_Use_Carat.Checked = False

        End If
    End Sub
    ''' <summary>
    ''' A double-click opens the selected entry according to what it names on disk: an existing file
    ''' is passed to Display_File, and an existing directory is opened in Explorer. Text that names
    ''' neither does nothing.
    ''' </summary>
    Private Sub ListBox_Results_Doubleclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Results.DoubleClick
        Dim v_listbox_count As Integer = ListBox_Results.Items.Count
        Dim v_v_file As String

        If v_listbox_count > 0 Then
            If ListBox_Results.SelectedItem Is Nothing Then Exit Sub
            If ListBox_Results.SelectedItem.ToString = "" Then Exit Sub
            If File.Exists(ListBox_Results.SelectedItem.ToString) = True Then
                v_v_file = ListBox_Results.SelectedItem.ToString
                Display_File(v_v_file, True)

            End If

            If Directory.Exists(ListBox_Results.SelectedItem.ToString) = True Then
                v_v_file = ListBox_Results.SelectedItem.ToString
                System.Diagnostics.Process.Start("Explorer.exe", v_v_file)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Bound to the Click event despite its name, so it runs together with ListBox_Results_Click on
    ''' each click. The empty Catch absorbs clipboard or selection exceptions without any message.
    ''' </summary>
    Private Sub ListBox_Results_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Results.Click
        If ListBox_Results.Items.Count <= 0 Then Exit Sub

        Try
            If ListBox_Results.SelectedIndex > -1 Then
                If ListBox_Results.SelectedItem.ToString = "" Then Exit Sub
                AddToScratchPad(ListBox_Results.SelectedItem.ToString)
                My.Computer.Clipboard.SetText(ListBox_Results.SelectedItem.ToString)
            End If

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Entries are separated by CRLF. The caret is moved to the start of the new entry, which is
    ''' the length of the text once the line break is in it (the rich text box may keep the break
    ''' as one character). The first entry leaves the caret alone.
    ''' </summary>
    Private Sub AddToScratchPad(ByVal v_txt As String)
        ' Empty entries are ignored, so clicking a blank result adds no empty line to the scratch
        ' pad.
        If v_txt = "" Then Exit Sub

        Dim v_length As Integer
        If Form_ScratchPad.RichTextBox_ScratchPad.Text <> "" Then
            ' Form_ScratchPad is used through the form's default instance, so entries build up
            ' across clicks for as long as that instance lives.
            Form_ScratchPad.RichTextBox_ScratchPad.Text = Form_ScratchPad.RichTextBox_ScratchPad.Text + vbCrLf
            v_length = Len(Form_ScratchPad.RichTextBox_ScratchPad.Text)
        End If

        Form_ScratchPad.RichTextBox_ScratchPad.Text = Form_ScratchPad.RichTextBox_ScratchPad.Text + v_txt

        If v_length > 0 Then
            Form_ScratchPad.RichTextBox_ScratchPad.SelectionStart = v_length
            Form_ScratchPad.RichTextBox_ScratchPad.ScrollToCaret()
            Form_ScratchPad.RichTextBox_ScratchPad.SelectionLength = 0
        End If
    End Sub
    ''' <summary>
    ''' Only the text before the first CR is used as the path, so multi-line entries open their
    ''' first line. Nothing happens when v_display_file is False or that path is not an existing
    ''' file. A fixed editor path is used when that file exists, otherwise Notepad.
    ''' </summary>
    Private Sub Display_File(ByVal v_file As String, ByVal v_display_file As Boolean)
        ' opens the file in UltraEdit when it is installed, otherwise in Notepad
        v_file = ReturnCorrectFileName(v_file)
        Dim v_files() As String = v_file.Split(ControlChars.Cr)

        If v_display_file And File.Exists(v_files(0)) Then
            If File.Exists("C:\Program Files\IDM Computer Solutions\UltraEdit\Uedit32.exe") Then
                System.Diagnostics.Process.Start("C:\Program Files\IDM Computer Solutions\UltraEdit\Uedit32.exe", v_files(0))
            Else
                System.Diagnostics.Process.Start("Notepad.exe", v_files(0))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the folder made by joining the first two parts returned by ReturnPathDetails for the
    ''' entry's first line. It opens only when v_display_file is True and that folder exists.
    ''' </summary>
    Private Sub Display_Directory(ByVal v_file As String, ByVal v_display_file As Boolean)
        ' opens the folder of the file in Explorer
        Dim v_path
        Dim v_path_details(3) As String
        Dim v_files() As String = v_file.Split(ControlChars.Cr)

        v_path_details = ReturnPathDetails(ReturnCorrectFileName(v_files(0)))
        v_path = v_path_details(0) + v_path_details(1)

        If v_display_file And Directory.Exists(v_path) Then
            System.Diagnostics.Process.Start("explorer.exe", v_path)
        End If
    End Sub
    Private Sub ListBox_Results_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Results.Click
        Listbox_Results_Selected()
    End Sub
    ''' <summary>
    ''' Resets the file-specific buttons and the copy button caption first, so they only show the
    ''' file state when the current selection is an existing file. With nothing selected,
    ''' SelectedItem is Nothing and ToString throws; the Catch swallows that, leaving the reset
    ''' state in place.
    ''' </summary>
    Private Sub Listbox_Results_Selected()
        Button_Use_Highlighted_File.Visible = False
        Button_View_Highlighted_File.Visible = False
        Button_Copy_Files_To_Folder.Text = "C&opy listed files to a folder"

        Try
            Dim v_txt As String = ListBox_Results.SelectedItem.ToString
            If v_txt <> "" Then
                If File.Exists(v_txt) Then
                    Button_Use_Highlighted_File.Visible = True
                    Button_View_Highlighted_File.Visible = True
                    Button_Copy_Files_To_Folder.Text = "C&opy selected file to a folder"
                End If
                ' Any non-empty selection is copied to the clipboard, whether or not it is a file.
                My.Computer.Clipboard.SetText(v_txt)
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the clicked grid line to the scratch pad and the clipboard. The Catch covers a click
    ''' with no selected item.
    ''' </summary>
    Private Sub ListBox_Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Grid.Click

        Try
            Dim v_txt As String = ListBox_Grid.SelectedItem.ToString
            If v_txt <> "" Then
                AddToScratchPad(v_txt)
                My.Computer.Clipboard.SetText(v_txt)
            End If

        Catch ex As Exception
        End Try

    End Sub
    Private Sub ListBox_Grid_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox_Grid.SelectedIndexChanged
        ' Shows the 0-based index, so the first line appears as 0, and -1 appears when the
        ' selection is cleared.
        Label_Filter_Selected_Line_Number.Text = ListBox_Grid.SelectedIndex
    End Sub
    ''' <summary>
    ''' In phrase mode the "first match for all" option is hidden and unticked. Leaving phrase mode
    ''' shows it again only when Display_First_Match is ticked.
    ''' </summary>
    Private Sub CheckBox_Search_For_Phrase_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_Search_For_Phrase.CheckedChanged
        ' Determine whether we want to search for a file or a list of words

        If CheckBox_Search_For_Phrase.Checked = True Then
            Me.Label_File_To_Use_For_Searching.Text = "Search for Phrase"
            CheckBox_Display_First_Match_All.Visible = False
            CheckBox_Display_First_Match_All.Checked = False
        Else
            Me.Label_File_To_Use_For_Searching.Text = "File to use for Searching"
            If CheckBox_Display_First_Match.Checked = True Then
                CheckBox_Display_First_Match_All.Visible = True
            End If
        End If
    End Sub
    Private Sub Button_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Stop.Click
        ' used to stop the filtering process

        Stop_Click()


    End Sub
    ''' <summary>
    ''' Only sets the shared gv_stop flag; nothing in this routine clears it again.
    ''' </summary>
    Private Sub Stop_Click()
        gv_stop = True
    End Sub
    Private Sub Button_Copy_Files_To_Folder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Copy_Files_To_Folder.Click
        ' Takes all the files identified in the search results and copies them to the folder identified
        Copy_Files_To_Folder_Click()
    End Sub
    ''' <summary>
    ''' Copies either every listed file or, when the selected line is an existing file, just that
    ''' one. It loops from v_start to v_max - 1, so the single case uses the range i = SelectedIndex
    ''' only. The target folder comes from a dialog in normal use or macro editing, and is stored
    ''' back in gv_Output_To_File before recording. Macro replay reuses the stored value without
    ''' asking. Entries must be full paths, so the copy is refused when short file names are
    ''' displayed.
    ''' </summary>
    Private Sub Copy_Files_To_Folder_Click()
        Dim v_outputpath As String = ""
        Dim v_max As Integer
        Dim v_temp As Short
        Dim v_start As Integer


        Dim v_filename As String
        Dim v_test As Boolean
        Dim v_file_name_list As String = ""
        Dim v_last_char As Short
        Dim i As Integer

        Dim v_flag As Boolean = False      'Used to response if the user wants to display all of the files found

        ' Get output file path
        ' for macro - if an option is to play a macro - then we will just obtain the path as stored rather than asking for it - allow for editing to change it.


        Dim FD1 As New FolderBrowserDialog
        Dim v_file_exists As Boolean = False


        v_start = 0
        v_max = ListBox_Results.Items.Count

        ' ListBox_Results.Text is the text of the selected item, so this tests whether the
        ' selected line itself is a file.
        If ListBox_Results.SelectedIndex > -1 Then
            If System.IO.File.Exists(ListBox_Results.Text) = True Then
                v_start = ListBox_Results.SelectedIndex
                v_max = v_start + 1
            End If
        End If
        If v_max <= 0 Then Exit Sub

        ' v_flag records that the user chose the folder interactively; only then is the folder
        ' opened in Explorer afterwards.
        If gv_macro_play = False Or gv_macro_edit = True Then
            v_flag = True
            FD1.SelectedPath = gv_Output_To_File
            ' Cancel copies nothing and opens no folder.
            If FD1.ShowDialog() <> DialogResult.OK Then Exit Sub

            v_outputpath = FD1.SelectedPath
        Else
            v_outputpath = gv_Output_To_File
        End If

        ' An empty path falls back to a CopyFiles folder on the desktop, and that default is what
        ' gets remembered and recorded.
        If v_outputpath = "" Then
            v_outputpath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\CopyFiles\"

        End If
        gv_Output_To_File = v_outputpath

        If gv_macro_record = True Then
            Macro_Output_Button("Copy_Files_To_Folder_Click")
        End If

        ' A backslash is appended because the file name is added directly after the folder path
        ' below.
        v_outputpath = ReturnCorrectFileName(v_outputpath) & "\"
        If v_max > 0 And CheckBox_Display_Short_File_Name.Checked = False Then

            If System.IO.Directory.Exists(v_outputpath) Then
                Dim v_dirinfo As New System.IO.DirectoryInfo(v_outputpath)
                Dim v_files() As IO.FileInfo
                v_files = v_dirinfo.GetFiles("*.*")
            Else
                ' Creates the folder, including any missing parent folders, so the copies below
                ' have somewhere to go.
                Directory.CreateDirectory(v_outputpath)
            End If


            Try

                For i = v_start To v_max - 1
                    ' Selecting each row moves the visible selection, which makes
                    ' ListBox_Results.Text return row i. It does not fire the Click handlers, so
                    ' nothing is added to the scratch pad.
                    ListBox_Results.SelectedIndex = i
                    If System.IO.File.Exists(ListBox_Results.Text) = True Then
                        v_filename = ListBox_Results.Text
                        v_last_char = Len(v_filename)
                        v_temp = v_last_char
                        v_test = True
                        ' Scans back from the end for the last backslash. Example: for
                        ' "C:\a\b.txt" (length 10) the backslash is at position 5, and Right(name,
                        ' 10 - 5) gives "b.txt". With no backslash v_temp reaches 0 and the whole
                        ' name is kept.
                        Do While v_test = True
                            If v_temp > 0 Then
                                If Mid$(v_filename, v_temp, 1) = "\" Then
                                    v_test = False
                                Else
                                    v_temp = v_temp - 1
                                End If
                            Else
                                v_test = False
                            End If
                        Loop
                        v_file_name_list = v_outputpath & Strings.Right(v_filename, v_last_char - v_temp)

                        v_file_name_list = Additional_File_Name(v_file_name_list)

                        v_file_exists = False

                        Dim file_info1 As System.IO.FileInfo
                        Dim file_info2 As System.IO.FileInfo

                        ' A file that already exists in the target is copied again only when its
                        ' size or last write time differs from the source. A missing target is
                        ' always copied, with overwrite allowed.
                        If System.IO.File.Exists(v_file_name_list) = True Then
                            file_info1 = New System.IO.FileInfo(v_filename)
                            file_info2 = New System.IO.FileInfo(v_file_name_list)
                            If file_info1.Length = file_info2.Length = False Or DateTime.Compare(file_info1.LastWriteTime, file_info2.LastWriteTime) <> 0 Then
                                v_file_exists = True
                            End If
                            file_info1 = Nothing
                            file_info2 = Nothing
                        Else
                            v_file_exists = True
                        End If

                        If v_file_exists = True Then System.IO.File.Copy(v_filename, v_file_name_list, True)

                    End If
                    ' DoEvents keeps the form responsive between files in a long copy.
                    DoEvents()
                Next
            Catch ex As Exception
                ' The first failing file ends the whole loop; later files are not copied, and only
                ' the message is logged.
                ErrorLog("Copy_Files_To_Folder_Click", ex.Message)
            Finally
                ' Runs in Finally, so the output folder still opens after an error when the user
                ' picked it.
                If v_flag = True Then
                    Process.Start(ReturnCorrectFileName(v_outputpath))
                End If
            End Try
        Else
            If Not gv_macro_play Then MsgBox("You need to run the report with 'Display Short File Name' unticked - Please amend and retry.", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Inserts the text from ComboBox_Additional_File_Name into the output name; an empty box
    ''' returns the name unchanged. Example with the suffix "_1": "C:\out\b.txt" has length 12 and
    ''' its last "." at index 8. Since 12 - 8 = 4, Left gives "C:\out\b", then "_1" is added, then
    ''' Right(name, 4) gives ".txt". An extension longer than three characters, or a name with no
    ''' dot (index -1), fails the test, so the suffix is appended at the very end instead.
    ''' </summary>
    Private Function Additional_File_Name(ByVal v_output_file_name As String)
        ' If an additional filename is given then this is appended to the end of the existing files - this enables timestamps to be placed in the name of the files. to allow for multiple runs of this process
        If ComboBox_Additional_File_Name.Text <> "" Then
            Dim v_last_char As Short
            Dim v_last_char_of_file As Short

            ' calculates the last character of the file
            v_last_char = Len(v_output_file_name)


            ' Calculates the point where the file suffix starts
            v_last_char_of_file = v_output_file_name.LastIndexOf(".", v_last_char)

            Dim v_text As String

            ' when the difference between the last char and v_last_char_of_file is less than 4 then add the additional filename before the suffix, else add to the end of the file name
            If v_last_char - v_last_char_of_file <= 4 Then
                v_text = Strings.Left(v_output_file_name, v_last_char_of_file)
                v_text = v_text + ComboBox_Additional_File_Name.Text
                v_text = v_text + Strings.Right(v_output_file_name, v_last_char - v_last_char_of_file)
            Else
                v_text = v_output_file_name + ComboBox_Additional_File_Name.Text
            End If

            v_output_file_name = ReturnCorrectFileName(v_text)
        End If

        Return v_output_file_name

    End Function
    ''' <summary>
    ''' Shows Display_Not_Found only while Include_Not_Found is ticked. Hiding it leaves its own
    ''' checked state as it was.
    ''' </summary>
    Private Sub CheckBox_Include_Not_Found_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_Include_Not_Found.CheckedChanged
        ' Determines whether we want to include files where a phrase is not found during the search process.
        If CheckBox_Include_Not_Found.Checked = True Then
            CheckBox_Display_Not_Found.Visible = True
        End If

        If CheckBox_Include_Not_Found.Checked = False Then
            CheckBox_Display_Not_Found.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Any change to either date, by the user or by code, turns on date filtering.
    ''' </summary>
    Private Sub DateTimePicker_Start_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTimePicker_Start.ValueChanged
        CheckBox_Use_Date.Checked = True
    End Sub
    Private Sub DateTimePicker_End_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTimePicker_End.ValueChanged
        CheckBox_Use_Date.Checked = True
    End Sub
    Private Sub Button_Filter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Filter.Click
        ' Apply the parameters given to the output file
        If gv_macro_record = True Then
            Macro_Output_Button("Filter_Click")
        End If
        Filter_Click()


    End Sub
    Private Sub Filter_Click()
        WorkingOn()
        TabControl1.SelectedIndex = 1
        Dim v_read_existing As Boolean = False
        NumericUpDown_Column_To_Work_On.Value = 0

        If ListBox_Results.Items.Count > 0 Then
            Output_To_File(v_read_existing)
            ComboBox_File_Name.Text = "C:\FileFilter\%FF%\SearchResults.txt"
            If CheckBox_Search_Directory.Checked = False Then
                ComboBox_Header_File.Text = ComboBox_File_To_Search.Text
            Else
                ComboBox_Header_File.Text = ComboBox_File_Name.Text
            End If
            NumericUpDown_Header_Line.Value = 0
        Else       ' This sets some defaults for later when the search is empty
            If CheckBox_Search_Directory.Checked = False Then
                ComboBox_File_Name.Text = ComboBox_File_To_Search.Text
                ComboBox_Header_File.Text = ComboBox_File_To_Search.Text
                NumericUpDown_Header_Line.Value = 1
            End If
        End If

        Refresh_Listbox_Grid()
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Short names need the full-name option, so ticking this ticks Display_File_Name too.
    ''' Unticking here changes nothing else.
    ''' </summary>
    Private Sub CheckBox_Display_Short_File_Name_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_Display_Short_File_Name.CheckedChanged
        If CheckBox_Display_Short_File_Name.Checked = True Then CheckBox_Display_File_Name.Checked = True
    End Sub

    ''' <summary>
    ''' Unticking the file name clears and hides every option that depends on it, including the
    ''' short name. That does not loop back, because the short-name handler acts only when it is
    ''' ticked.
    ''' </summary>
    Private Sub CheckBox_Display_File_Name_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_Display_File_Name.CheckedChanged
        If CheckBox_Display_File_Name.Checked = False Then
            CheckBox_Display_Short_File_Name.Checked = False
            CheckBox_Display_File_Created_Date.Checked = False
            CheckBox_Display_File_Updated_Date.Checked = False
            CheckBox_Display_File_Size.Checked = False
            CheckBox_Display_Short_File_Name.Visible = False
            CheckBox_Display_File_Created_Date.Visible = False
            CheckBox_Display_File_Updated_Date.Visible = False
            CheckBox_Display_File_Size.Visible = False


        Else
            CheckBox_Display_Short_File_Name.Visible = True
            CheckBox_Display_File_Created_Date.Visible = True
            CheckBox_Display_File_Updated_Date.Visible = True
            CheckBox_Display_File_Size.Visible = True

        End If

        DisplayPlusAndMinusButtons()
    End Sub

    ''' <summary>
    ''' A non-empty start-of-record marker zeroes the lines-before and lines-after counts, so
    ''' records are set either by markers or by line counts. Clearing the marker leaves the counts
    ''' as they are.
    ''' </summary>
    Private Sub TextBox_Start_of_Record_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Start_Of_Record.TextChanged
        If ComboBox_Start_Of_Record.Text = "" Then
        Else
            NumericUpDown_Lines_Before.Value = 0
            NumericUpDown_Lines_After.Value = 0

        End If
    End Sub

    Private Sub TextBox_End_of_Record_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_End_Of_Record.TextChanged
        If ComboBox_End_Of_Record.Text = "" Then
        Else
            NumericUpDown_Lines_Before.Value = 0
            NumericUpDown_Lines_After.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' The recorded name is the same as the routine called below, which does the clearing without
    ''' recording.
    ''' </summary>
    Private Sub Button_Clear_Rec_Start_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Clear_Rec_Start.Click
        If gv_macro_record = True Then
            Macro_Output_Button("Clear_Rec_Start_Click")
        End If

        Clear_Rec_Start_Click()
    End Sub
    ''' <summary>
    ''' The same clear pattern is used below for the end-of-record, match-list, file-to-search and
    ''' file-type boxes. Each calls DeleteDropDownItem on its combo box.
    ''' </summary>
    Private Sub Clear_Rec_Start_Click()
        DeleteDropDownItem(ComboBox_Start_Of_Record)
    End Sub

    Private Sub Button_Clear_Rec_End_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Clear_Rec_End.Click
        If gv_macro_record = True Then
            Macro_Output_Button("Clear_Rec_End_Click")
        End If

        Clear_Rec_End_Click()
    End Sub
    Private Sub Clear_Rec_End_Click()
        DeleteDropDownItem(ComboBox_End_Of_Record)
    End Sub
    Private Sub Button_Clear_MatchList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Clear_MatchList.Click
        If gv_macro_record = True Then
            Macro_Output_Button("Clear_MatchList_Click")
        End If


        Clear_MatchList_Click()
    End Sub
    Private Sub Clear_MatchList_Click()
        DeleteDropDownItem(ComboBox_MatchList)

    End Sub

    Private Sub Button_Clear_File_To_Search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Clear_File_To_Search.Click
        If gv_macro_record = True Then
            Macro_Output_Button("Clear_File_To_Search_Click")
        End If

        Clear_File_To_Search_Click()
    End Sub
    Private Sub Clear_File_To_Search_Click()
        DeleteDropDownItem(ComboBox_File_To_Search)

    End Sub
    Private Sub Button_Clear_Search_File_Types_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Clear_Search_File_Types.Click
        If gv_macro_record = True Then
            Macro_Output_Button("Clear_Search_File_Types_Click")
        End If

        Clear_Search_File_Types_Click()
    End Sub
    Private Sub Clear_Search_File_Types_Click()
        DeleteDropDownItem(ComboBox_Search_File_Types)

    End Sub
    Private Sub Button_Clear_File_To_Use_For_Searching_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Clear_File_To_Use_For_Searching.Click
        If gv_macro_record = True Then
            Macro_Output_Button("Clear_File_To_Use_For_Searching_Click")
        End If

        Clear_File_To_Use_For_Searching_Click()
    End Sub
    ''' <summary>
    ''' The search-list box and both additional-phrase boxes are cleared together by one button.
    ''' </summary>
    Private Sub Clear_File_To_Use_For_Searching_Click()
        DeleteDropDownItem(ComboBox_List_To_Find)
        DeleteDropDownItem(ComboBox_Additional_Phrase)
        DeleteDropDownItem(ComboBox_Additional_Phrase1)
    End Sub
    Private Sub Button_Include1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Include1.Click
        Include1_Click()

    End Sub
    ''' <summary>
    ''' Cycles the caption through and, exclude, incList, excList and back to and. Any other caption
    ''' is left unchanged.
    ''' </summary>
    Private Sub Include1_Click()

        If Button_Include1.Text = "and" Then
            Button_Include1.Text = "exclude"
        ElseIf Button_Include1.Text = "exclude" Then
            Button_Include1.Text = "incList"
        ElseIf Button_Include1.Text = "incList" Then
            Button_Include1.Text = "excList"
        ElseIf Button_Include1.Text = "excList" Then
            Button_Include1.Text = "and"
        End If

    End Sub
    Private Sub Button_Include2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Include2.Click
        Include2_Click()
    End Sub
    ''' <summary>
    ''' Toggles between two captions; any caption other than "and" becomes "and".
    ''' </summary>
    Private Sub Include2_Click()
        If Button_Include2.Text = "and" Then
            Button_Include2.Text = "exclude"
        Else
            Button_Include2.Text = "and"
        End If
    End Sub
    ''' <summary>
    ''' Accepts only file drops; other dragged data shows the no-drop cursor.
    ''' </summary>
    Private Sub ComboBox_File_Name_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_File_Name.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    ''' <summary>
    ''' Only the first dropped file is used, and it also becomes the header file. UCase makes the
    ''' extension test ignore case. XML files are loaded into the box without refreshing the grid.
    ''' Other files refresh the grid, and during recording that refresh is written as its own macro
    ''' step.
    ''' </summary>
    Private Sub ComboBox_File_Name_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_File_Name.DragDrop
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim MyFiles() As String

            ' Assign the files to an array.
            MyFiles = e.Data.GetData(DataFormats.FileDrop)


            ComboBox_File_Name.Text = MyFiles(0)
            ComboBox_Header_File.Text = ComboBox_File_Name.Text

            If Path.GetExtension(UCase(ComboBox_File_Name.Text)) <> ".XML" Then

                If gv_macro_record = True Then
                    Macro_Output_Button("Refresh_Listbox_Grid")
                End If

                Refresh_Listbox_Grid()
            End If

        End If

    End Sub
    Private Sub Combobox_Header_File_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Header_File.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If


    End Sub
    ''' <summary>
    ''' Works like the file-name drop, but only sets the header file, leaving ComboBox_File_Name
    ''' unchanged before the grid refresh.
    ''' </summary>
    Private Sub Combobox_Header_File_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Header_File.DragDrop
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim MyFiles() As String

            ' Assign the files to an array.
            MyFiles = e.Data.GetData(DataFormats.FileDrop)


            ComboBox_Header_File.Text = MyFiles(0)
            If Path.GetExtension(UCase(ComboBox_Header_File.Text)) <> ".XML" Then

                If gv_macro_record = True Then
                    Macro_Output_Button("Refresh_Listbox_Grid")
                End If

                Refresh_Listbox_Grid()

            End If

        End If
    End Sub
End Class
