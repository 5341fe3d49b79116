' Runs the form's file search and saves its results to a file. Button_Search_Click records the
' click for a macro, runs Search_Click, then resets the go-to-line control and reports a line
' limit if the search flagged one. Search_Click normalises the form's fields through
' ReturnCorrectFileName and ReturnPathDetails and chooses between searching one file and walking
' folders. For folder walks, WildCardFolderList expands wildcard folder segments into
' ListBox_FolderList and ListFiles searches each folder. Output_To_File writes ListBox_Results to
' disk; the macro flags, gv_Output_To_File, gv_MatchList and gv_stop are shared gv_ globals.
Imports System.IO
Imports System.Threading.Thread
Imports System.String

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' v_display_file True is the interactive path: a save dialog is shown, prefilled with the last
    ''' output path while a macro is being edited. False returns the stored path only during macro
    ''' play, and otherwise leaves the name empty so the default is used.
    ''' </summary>
    Private Sub Output_To_File(ByRef v_display_file)

        Dim v_LineCount As Integer
        Dim v_Filter As String   ' file filter
        Dim v_FileToOutput As String
        Dim v_LineNumber As Integer
        Dim v_LineContent() As String
        Dim v_Pathname As String

        v_FileToOutput = ""
        v_Filter = "Plain text (*.txt)|*.txt|Excel (*.csv)|*.csv"

        If v_display_file = True Then
            If gv_macro_edit Then
                v_FileToOutput = Save_File(gv_Output_To_File, v_Filter)
            Else
                v_FileToOutput = Save_File("", v_Filter)
            End If
        Else
            v_FileToOutput = ""
            If gv_macro_play Then
                v_FileToOutput = gv_Output_To_File
            End If
        End If

        ' An empty name means the dialog was cancelled or no macro path applied, so the default
        ' path with its %FF% token is used. gv_Output_To_File keeps the name from before
        ' Additional_File_Name, so a replay starts from the same base name.
        If v_FileToOutput = "" Then
            v_FileToOutput = "C:\FileFilter\%FF%\SearchResults.txt"
            gv_Output_To_File = v_FileToOutput
        Else
            gv_Output_To_File = v_FileToOutput
            v_FileToOutput = Additional_File_Name(v_FileToOutput)
        End If

        'Record this Event - Successfull file pathname obtained
        If gv_macro_record = True And v_display_file = True Then Macro_Output_Button("Copy_To_An_Output_File_Click")

        ' The old file is deleted because File.OpenWrite does not truncate, so a shorter output
        ' would otherwise keep the tail of the previous content.
        v_Pathname = ReturnCorrectFileName(v_FileToOutput)
        If File.Exists(v_Pathname) Then
            File.Delete(v_Pathname)
        End If

        DoEvents()

        ' With no results no file is written, but any old file is already gone and the combo box
        ' still shows the path.
        If ListBox_Results.Items.Count > 0 Then

            Dim objWriter As New System.IO.StreamWriter(File.OpenWrite(v_Pathname))
            Try
                v_LineCount = ListBox_Results.Items.Count
                If v_LineCount > 0 Then
                    For v_LineNumber = 0 To v_LineCount - 1
                        ' Only the text before the first carriage return of each item is written.
                        v_LineContent = Strings.Split(ListBox_Results.Items(v_LineNumber), Chr(13))
                        If v_LineContent(0) <> "" Then
                            ' A line break is written before every non-empty item except the
                            ' first, and in place of each empty item. Items "a", "", "b" give "a",
                            ' a break, a break, then "b": three lines with a blank middle one and
                            ' no trailing newline.
                            If v_LineNumber > 0 Then objWriter.WriteLine()
                            objWriter.Write(v_LineContent(0))
                        Else
                            objWriter.WriteLine()
                        End If
                    Next
                End If

            Catch ex As Exception
                ErrorLog("Output_To_File", ex.Message)
            Finally
                objWriter.Close()
            End Try
        End If
        ComboBox_File_Name.Text = v_FileToOutput

    End Sub

    ''' <summary>
    ''' The macro event is recorded before the search so the recording keeps the order the user
    ''' acted in.
    ''' </summary>
    Private Sub Button_Search_Click(sender As Object, e As EventArgs) Handles Button_Search.Click
        'Record this Event - Search button clicked
        If gv_macro_record = True Then Macro_Output_Button("Search_Click")

        Search_Click()
        ' The go-to-line control's upper bound follows the new result count.
        NumericUpDown_GotoLineNumber.Maximum = ListBox_Results.Items.Count
        Label_File_Selected_Line_Number.Text = 0

        ' The flag is cleared before the prompt so the message appears once per search.
        If gv_LineLimitReached = True Then
            gv_LineLimitReached = False
            LimitReached("The unlicensed version of CTFileFilter has a limit to the number of lines displayed.", "Unlicensed limit reached")
        End If

    End Sub

    ''' <summary>
    ''' Answering Yes calls GoToWebSite; any exception from it is logged rather than raised to the
    ''' caller.
    ''' </summary>
    Private Sub LimitReached(v_Message, v_Title)

        Dim v_msg As DialogResult
        v_msg = MessageBox.Show(v_Message & vbCrLf &
                            vbCrLf &
                            "To access the full functionality, please click OK to go to our website" & vbCrLf &
                            "and purchase a licence.",
            v_Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If v_msg = Windows.Forms.DialogResult.Yes Then
            Try
                Call GoToWebSite()
            Catch ex As Exception
                ErrorLog("Buton_Search_Click)", ex.Message)
            End Try
        End If


    End Sub


    ''' <summary>
    ''' Each run saves the user's field text, rewrites the fields into searchable form, runs either
    ''' Search_File on one file or ListFiles over a folder list, then puts the original text and
    ''' directory setting back.
    ''' </summary>
    Private Sub Search_Click()

        Dim v_SearchLog As String
        Dim v_File_Info As String
        Dim v_Additional_File_Info As String
        Dim v_Pathname As String
        Dim v_Pathnames As String()
        Dim v_DefaultSearchMandatory As Boolean
        Dim v_SearchType As String
        Dim v_DisplayPathname As String
        Dim v_holdupaddphrase As String
        Dim v_holduphrase As String
        Dim v_holduplistfile As String
        Dim v_holduphrase1 As String
        Dim v_holdstartsearchdem As String
        Dim v_Holdendsearchdem As String
        Dim v_SearchFileTypes As String
        Dim v_SearchSubDirectories As Boolean
        Dim v_MatchList As String

        v_DefaultSearchMandatory = False
        v_SearchLog = "C:\FileFilter\" + gv_folder + "\SearchList.txt"
        v_Additional_File_Info = ""

        v_File_Info = ""
        v_Additional_File_Info = ""
        v_Pathname = ""

        ' Index 2 of the result is used as the file-name part, and indices 0 and 1 joined as its
        ' folder; index 1 is the sub-path below the first folder.
        v_Pathnames = ReturnPathDetails(ComboBox_File_To_Search.Text)
        v_Additional_File_Info = ""
        gv_Not_Found_List_Number = 0

        ' Drop-down histories are only updated when a person runs the search, not during automated
        ' macro play.
        If gv_Automated_Macro_Play = False Then

            If ComboBox_File_To_Search.Text <> "" Then
                AddDropDownItem(ComboBox_File_To_Search)
            End If

            If ComboBox_List_To_Find.Text <> "" Then
                AddDropDownItem(ComboBox_List_To_Find)
            End If

            If ComboBox_Search_File_Types.Text <> "" Then
                AddDropDownItem(ComboBox_Search_File_Types)
            End If

            If ComboBox_Additional_Phrase.Text <> "" Then
                AddDropDownItem(ComboBox_Additional_Phrase)
            End If

            If ComboBox_Additional_Phrase1.Text <> "" Then
                AddDropDownItem(ComboBox_Additional_Phrase1)
            End If

            If ComboBox_Start_Of_Record.Text <> "" Then
                AddDropDownItem(ComboBox_Start_Of_Record)
            End If

            If ComboBox_End_Of_Record.Text <> "" Then
                AddDropDownItem(ComboBox_End_Of_Record)
            End If

            If ComboBox_MatchList.Text <> "" Then
                AddDropDownItem(ComboBox_MatchList)
            End If

            If ComboBox_Additional_File_Name.Text <> "" Then
                AddDropDownItem(ComboBox_Additional_File_Name)
            End If


        End If

        ' Each field is held and replaced with its ReturnCorrectFileName form for the search; the
        ' restores at the end show the user what they typed.
        v_holduplistfile = ComboBox_File_To_Search.Text
        ComboBox_File_To_Search.Text = ReturnCorrectFileName(v_holduplistfile)

        v_holduphrase = ComboBox_List_To_Find.Text
        ComboBox_List_To_Find.Text = ReturnCorrectFileName(v_holduphrase)

        v_holdupaddphrase = ComboBox_Additional_Phrase.Text
        ComboBox_Additional_Phrase.Text = ReturnCorrectFileName(v_holdupaddphrase)

        v_holduphrase1 = ComboBox_Additional_Phrase1.Text
        ComboBox_Additional_Phrase1.Text = ReturnCorrectFileName(v_holduphrase1)
        v_holdstartsearchdem = ComboBox_Start_Of_Record.Text
        ComboBox_Start_Of_Record.Text = ReturnCorrectFileName(v_holdstartsearchdem)
        v_Holdendsearchdem = ComboBox_End_Of_Record.Text
        ComboBox_End_Of_Record.Text = ReturnCorrectFileName(v_Holdendsearchdem)
        v_SearchType = ComboBox_Search_File_Types.Text
        v_SearchSubDirectories = CheckBox_Search_Directory.Checked

        ' With append mode on, earlier results stay and new matches are added after them.
        If CheckBox_Append_All_Search_Matches.Checked = False Then Listbox_Results_Items_Clear()

        Button_Search.Visible = False
        Button_Stop.Visible = True

        Call SearchingOn()

        Button_Search_In_Results.Visible = False

        ' The match list is split on '#' into gv_MatchList and upper-cased when the search is not
        ' case sensitive. "cat#dog" gives two entries and a count of 1, the last index; -1 means
        ' no list.
        v_MatchList = ComboBox_MatchList.Text
        If v_MatchList <> "" Then
            If CheckBox_Case_Sensitive.Checked = False Then v_MatchList = UCase(v_MatchList)
            gv_MatchList = v_MatchList.Split(Chr(35))
            gv_MatchListCount = gv_MatchList.Count - 1
        Else
            gv_MatchListCount = -1
        End If

        ' In phrase mode the log file is overwritten so it holds only the current phrase.
        If CheckBox_Search_For_Phrase.Checked = True Then
            Try
                Dim objWriterSearcList = New System.IO.StreamWriter(v_SearchLog, False)
                objWriterSearcList.Write(ComboBox_List_To_Find.Text + vbCrLf)
                objWriterSearcList.Close()
                objWriterSearcList.Dispose()
            Catch ex As Exception
                ErrorLog("Search_Click", ex.Message)
            End Try
        End If

        ' A wildcard in the file-name part: without directory mode, if the folder resolves to
        ' exactly one folder holding exactly one match, that file's full path replaces the target
        ' so it is searched as a single file. In directory mode the pattern moves to the
        ' file-types box instead.
        If v_Pathnames(2).IndexOf("*") > -1 Or v_Pathnames(2).IndexOf("?") > -1 Then
            ' WildCardFolderList appends without clearing, so the list is emptied first.
            ListBox_FolderList.Items.Clear()
            If CheckBox_Search_Directory.Checked = False Then
                Call WildCardFolderList(ComboBox_File_To_Search.Text)
                If ListBox_FolderList.Items.Count = 1 Then
                    Dim dir As New DirectoryInfo(ListBox_FolderList.Items(0))
                    Dim v_found_files As FileInfo() = dir.GetFiles(v_Pathnames(2))
                    If v_found_files.Count = 1 Then
                        Dim v_found_file As FileInfo
                        For Each v_found_file In v_found_files
                            ComboBox_File_To_Search.Text = v_found_file.FullName
                        Next
                        v_Pathnames = ReturnPathDetails(ComboBox_File_To_Search.Text)
                    End If
                    v_found_files = Nothing
                    dir = Nothing
                End If
            Else
                ComboBox_File_To_Search.Text = v_Pathnames(0) + v_Pathnames(1)
                ComboBox_Search_File_Types.Text = v_Pathnames(2)
            End If
        End If

        ' No file name means the target is a folder, so directory mode is forced with "*.*" when
        ' no file types are given.
        If v_Pathnames(2) = "" Then
            CheckBox_Search_Directory.Checked = 1
            If ComboBox_Search_File_Types.Text = "" Then ComboBox_Search_File_Types.Text = "*.*"
        End If

        ' An empty sub-path leaves only the first folder, which becomes the search root.
        If v_Pathnames(1) = "" Then
            CheckBox_Search_Directory.Checked = 1
            ComboBox_File_To_Search.Text = (v_Pathnames(0) + "\")
            ComboBox_Search_File_Types.Text = v_Pathnames(2)
        End If

        ' A wildcard in the folder part can match many folders, so directory mode is forced.
        If v_Pathnames(1).IndexOf("*") > -1 Or v_Pathnames(1).IndexOf("?") > -1 Then
            CheckBox_Search_Directory.Checked = 1
            If v_Pathnames(2) <> "" Then
                ComboBox_File_To_Search.Text = (v_Pathnames(0) + v_Pathnames(1))
                ComboBox_Search_File_Types.Text = v_Pathnames(2)
            End If
        End If

        ' A single-file search needs the file to exist and, outside phrase mode, the list-to-find
        ' file to exist as well. Otherwise the user is warned, except during automated macro play.
        If CheckBox_Search_Directory.Checked = False Then

            If IO.File.Exists(ComboBox_File_To_Search.Text) Then
                If CheckBox_Search_For_Phrase.Checked = 0 Then
                    If IO.File.Exists(ComboBox_List_To_Find.Text) Then
                        v_DefaultSearchMandatory = True
                    End If
                Else
                    v_DefaultSearchMandatory = True
                End If
            End If

            If v_DefaultSearchMandatory = True Then
                If CheckBox_Display_Short_File_Name.Checked = True Then
                    v_DisplayPathname = GetFileName(ComboBox_File_To_Search.Text)
                Else
                    v_DisplayPathname = ComboBox_File_To_Search.Text
                End If

                v_File_Info = GetFileInfo(ComboBox_File_To_Search.Text)
                Search_File(ComboBox_File_To_Search.Text, v_DisplayPathname, v_File_Info, "", GetFileSize(ComboBox_File_To_Search.Text))
            Else
                If gv_Automated_Macro_Play = True Then
                Else : MsgBox("Search criteria is incorrect - Please amend and retry.", MsgBoxStyle.Exclamation)
                End If
            End If
        Else
            ' Directory mode does not check the target path here; only the list file is required
            ' outside phrase mode.
            If CheckBox_Search_For_Phrase.Checked = 0 Then
                If IO.File.Exists(ComboBox_List_To_Find.Text) Then
                    v_DefaultSearchMandatory = True
                End If
            Else
                v_DefaultSearchMandatory = True
            End If

            If v_DefaultSearchMandatory = True Then
                Call WildCardFolderList(ComboBox_File_To_Search.Text)

                ' A CSV header row is added only when both the folder-list and CSV options are on;
                ' its columns follow the chosen options. Created date plus size gives
                ' "Type,Folder\File,Created date,Created time,Byte size".
                If CheckBox_File_Folder_List.Checked = True And
                        CheckBox_CSV.Checked = True Then
                    v_SearchFileTypes = "Type,Folder\File"

                    If CheckBox_Display_File_Created_Date.Checked = True Then
                        v_SearchFileTypes = v_SearchFileTypes & "," & "Created date" & "," & "Created time"
                    End If

                    If CheckBox_Display_File_Updated_Date.Checked = True Then
                        v_SearchFileTypes = v_SearchFileTypes & "," & "Updated date" & "," & "Updated time"
                    End If

                    If CheckBox_Display_File_Size.Checked = True Then
                        v_SearchFileTypes = v_SearchFileTypes & "," & "Byte size"
                    End If

                    ListBox_Results.Items.Add(v_SearchFileTypes)

                End If

                If ListBox_FolderList.Items.Count > 0 Then
                    Dim v_length As Short
                    Dim v_counter As Short
                    Dim v_i As Integer
                    Dim v_Directory As DirectoryInfo
                    Dim v_filetypes As String()

                    v_length = ListBox_FolderList.Items.Count() - 1
                    ' File types are split on '#' and each pattern is listed in every folder, so
                    ' "*.txt#*.log" over three folders makes six ListFiles calls.
                    v_filetypes = ComboBox_Search_File_Types.Text.Split(Chr(35))
                    For v_counter = 0 To v_length
                        v_Directory = New DirectoryInfo(ListBox_FolderList.Items(v_counter))
                        For v_i = 0 To v_filetypes.Count - 1
                            ListFiles(v_filetypes(v_i), v_Directory)
                        Next
                        v_Directory = Nothing
                    Next
                    ' The folder list is cleared after use so the next expansion starts empty.
                    ListBox_FolderList.Items.Clear()
                End If
            Else
                If gv_Automated_Macro_Play = True Then
                Else : MsgBox("Search criteria is incorrect - Please amend and retry.", MsgBoxStyle.Exclamation)
                End If
            End If
        End If

        ' The result buttons only appear when there is something to search or sort.
        If ListBox_Results.Items.Count > 0 Then
            Button_Search_In_Results.Visible = True
            Button_File_Sort_Results.Visible = True
        Else
            Button_Search_In_Results.Visible = False
            Button_File_Sort_Results.Visible = False
        End If

        Label_Searching_File.Visible = False
        Label_Searching_For.Visible = False
        Label_Searching_File.Text = ""
        Label_Searching_For.Text = ""

        Button_Stop.Visible = False
        Button_Search.Visible = True
        ' The stop flag is cleared at the end so the next search starts with it unset.
        gv_stop = False

        ComboBox_File_To_Search.Text = v_holduplistfile
        ComboBox_List_To_Find.Text = v_holduphrase
        ComboBox_Additional_Phrase.Text = v_holdupaddphrase
        ComboBox_Additional_Phrase1.Text = v_holduphrase1
        ComboBox_Start_Of_Record.Text = v_holdstartsearchdem
        ComboBox_End_Of_Record.Text = v_Holdendsearchdem
        ComboBox_Search_File_Types.Text = v_SearchType
        CheckBox_Search_Directory.Checked = v_SearchSubDirectories

        Call SearchingOff()
    End Sub
    ''' <summary>
    ''' Walks the sub-path one segment at a time, replacing the folder list with the top-level
    ''' subdirectories matching that segment under every folder found so far. If the sub-path is
    ''' "\A*\Logs", splitting gives "", "A*" and "Logs": first every folder matching A* under the
    ''' first folder, then every Logs folder inside those.
    ''' </summary>
    Private Sub WildCardFolderList(v_FilePath As String)
        'v_FirstFolder = the directory to start the serch in
        'v_SearchDir = the subdirectory to search in
        Dim v_Index As Integer
        Dim v_TotalSubs As Short
        Dim v_SearchDir As String
        Dim v_FirstFolder As String
        Dim v_Pathnames As String()
        Dim v_SearchSubs As String()
        Dim v_SubFolders As String
        Dim v_AddSub As String()
        Dim v_Counter As Integer
        Dim v_Counter2 As Integer
        Dim v_Counter3 As Short
        Dim v_DirectoryInfo As String

        ' Trailing backslashes are trimmed so a folder path ending in one splits like one without.
        v_FilePath = v_FilePath.TrimEnd(Chr(92))
        v_Pathnames = ReturnPathDetails(v_FilePath)
        v_FirstFolder = v_Pathnames(0)
        v_SearchDir = v_Pathnames(1)
        v_SearchSubs = v_SearchDir.Split(Chr(92))
        v_SubFolders = ""
        ReDim v_AddSub(1)

        ' The list starts with the first folder alone, and each level is built from the one
        ' before.
        v_FilePath = v_FirstFolder + "\"
        ListBox_FolderList.Items.Add(v_FilePath)

        ' Counting starts at 1 because element 0 is the text before the first backslash. If a
        ' level matches nothing, the list stays empty and the guard below skips the remaining
        ' levels.
        If v_SearchSubs.Count > 1 Then
            v_TotalSubs = v_SearchSubs.Count - 1
            For v_Counter = 1 To v_TotalSubs
                If ListBox_FolderList.Items.Count > 0 Then
                    v_Counter3 = ListBox_FolderList.Items.Count - 1
                    ' The current list is copied out before clearing, because the list box is
                    ' reused to collect the next level.
                    ReDim v_AddSub(v_Counter3)
                    For v_Counter2 = 0 To v_Counter3
                        v_AddSub(v_Counter2) = ListBox_FolderList.Items(v_Counter2)
                    Next
                    ListBox_FolderList.Items.Clear()
                    v_SubFolders = v_SearchSubs(v_Counter)
                    v_SubFolders = v_SubFolders.Trim(Chr(92))
                    For v_Index = 0 To v_Counter3
                        Try
                            ' The segment text is used as the GetDirectories wildcard pattern. A
                            ' failure under one parent is shown in a message box and the walk goes
                            ' on with the next parent.
                            For Each v_DirectoryInfo In My.Computer.FileSystem.GetDirectories(v_AddSub(v_Index), FileIO.SearchOption.SearchTopLevelOnly, v_SubFolders)
                                ListBox_FolderList.Items.Add(v_DirectoryInfo)
                                ' Application.DoEvents keeps the form responsive while large
                                ' folder trees are expanded.
                                Application.DoEvents()
                            Next
                        Catch ex As Exception
                            MsgBox("Error " & ex.Message)
                        End Try
                    Next
                End If
            Next
        End If

    End Sub
End Class
