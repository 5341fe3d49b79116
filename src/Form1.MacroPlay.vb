' Plays back recorded macro files against the form, and saves and reloads the form's combobox
' lists and scratch-pad notes. Macro_Start_Click reads a macro line by line and, by the line's
' first field, sets a control value, fills a cell of the results grid through
' Macro_Assign_DataGrid, or names a button that Macro_Button_Press runs. In edit mode a button
' line is not run; it is shown to the user as the next step and playback waits. The shared flags
' gv_macro_play, gv_macro_edit, gv_macro_skip and gv_macro_running carry playback state between
' the start button, the wait loop and nested macro runs. Save_Settings appends every combobox list
' to one data file, which is why it deletes that file first, and writes scratch-pad text and
' titles to one file per tab, which Load_ScratchPad_NotesRTB reads back.
Imports System.IO
Imports System
Imports System.Collections.Generic
Imports System.Data

Imports System.Security.AccessControl

Imports System.Data.OleDb

Imports System.Windows.Forms

Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Changed some items to local variables (ie not publicly available / ReadOnly outside this class)
    'This is for the Macro functions

    Private Sub Macro_Assign_DataGrid(ByVal v_Type As String, ByRef v_value As String)
        ' The macro's name field is a column index in text form, so "2" sets the third cell of the
        ' first grid row. A non-numeric index, a column out of range or a grid with no rows throws
        ' here; the error is logged and not rethrown, so playback carries on with the next macro
        ' line.
        Try
            DataGridView_Results.Rows(0).Cells(Integer.Parse(v_Type)).Value = v_value

        Catch excep As Exception
            ErrorLog("Macro_Assign_DataGrid", excep.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Maps a recorded button name to the routine that button runs, so a macro replays the same
    ''' action as a click. A name with no matching Case does nothing. "Macro_Start_Click" is not
    ''' dispatched here, because Macro_Start_Click handles linked macros itself after this call.
    ''' </summary>
    Private Sub Macro_Button_Press(ByVal v_type As String)  'Run button / or text input (ie search for phrase)

        'Split buttons (ie 2nd level menu options)
        Select Case v_type 'Call button / textbox
            Case "ResetAllFields_Click"
                ResetAllFields_Click()
            Case "Search_Click"
                Search_Click()
            Case "Non_Numeric_Click"
                Non_Numeric_Click()
            Case "ISBN10_Click"
                ISBN10_Click()
            Case "ISBN13_Click"
                ISBN13_Click()
            Case "Clear_File_To_Search_Click"
                Clear_File_To_Search_Click()
            Case "Clear_Search_File_Types_Click"
                Clear_Search_File_Types_Click()
            Case "Clear_File_To_Use_For_Searching_Click"
                Clear_File_To_Use_For_Searching_Click()
            Case "Clear_Rec_Start_Click"
                Clear_Rec_Start_Click()
            Case "Clear_Rec_End_Click"
                Clear_Rec_End_Click()
            Case "Clear_MatchList_Click"
                Clear_MatchList_Click()
            Case "Search_In_Results_Click"
                Search_In_Results_Click()
            Case "File_Sort_Results_Click"
                File_Sort_Results_Click()
            Case "File_Sort_By_Date_Click"
                File_Sort_By_Date_Click()
            Case "Filter_Sort_Grid_Click"
                Filter_Sort_Grid_Click()
            Case "Search_Within_Clip_Board_Click"
                Search_Within_Clip_Board_Click()
            Case "Use_Highlighted_File_Click"
                Use_Highlighted_File_Click()
            Case "Copy_Results_To_Clipboard_Click"
                Copy_Results_To_Clipboard_Click()
            Case "Copy_Files_To_Folder_Click"
                Copy_Files_To_Folder_Click()
            Case "View_Highlighted_File_Click"
                View_Highlighted_File_Click()
            Case "Filter_Click"
                Filter_Click()
            Case "Refresh_Listbox_Grid"
                Refresh_Listbox_Grid()
            Case "Tick_All_DataGridView_Results_Click"
                Tick_All_DataGridView_Results_Click()
            Case "Untick_All_DataGridView_Results_Click"
                Untick_All_DataGridView_Results_Click()
            Case "Copy_To_An_Output_File_Click"
                Copy_To_An_Output_File_Click()
            Case "View_File_Click"
                View_File_Click()
            Case "Filter_Column_Click"
                Filter_Column_Click()
            Case "Copy_Listbox_Grid_To_Clipboard_Click"
                Copy_Listbox_Grid_To_Clipboard_Click()
            Case "Paste_Clip_Board_To_Listbox_Grid_Click"
                Paste_Clip_Board_To_Listbox_Grid_Click()
            Case "File_Click"
                File_Click()
            Case "Refresh_Click"
                Refresh_Click()
            Case "Save_Cl"
                Save_Cl()
            Case "Search_Source_Clipboard_Click"
                Search_Source_Clipboard_Click()
            Case "Pivot_Grid_Click"
                Pivot_Grid_Click()
            Case "Move_Email_Click"
                Move_Email_Click()
            Case "FTP_Connect_Click"
                FTP_Connect_Click()
            Case "Split_A_File_Click"
                Split_A_File_Click()
            Case "Unzip_Click"
                Unzip_Click()
            Case "Zip_Click"
                Zip_CLick()
            Case "Dequote_Click"
                Dequote_Click()
            Case "Clear_Results_Click"
                Clear_Results_Click()
            Case "Filter_Convert_To_Columns_Click"
                Filter_Convert_To_Columns_Click()
            Case "Clear_Additional_Phrase_Click"
                Clear_Additional_Phrase_Click()
            Case "Clear_Additional_Phrase1_Click"
                Clear_Additional_Phrase1_Click()
        End Select

    End Sub

    ''' <summary>
    ''' While recording, starting another macro writes a "Macro_Start_Click|name" line, so the
    ''' recorded macro replays that macro as a linked step.
    ''' </summary>
    Private Sub Button_Macro_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Macro_Start.Click
        'Just making sure the macro has actually been loaded & macro recorder is on
        'I also need to know when the macro start button is clicked into action
        If (gv_macro_record = True And gv_macro_play_clicked = True And gv_RecordChosenMacro = True) Or _
        (gv_macro_edit = True And gv_macro_play_clicked = True And gv_RecordChosenMacro = True) Then
            Macro_Output_Button("Macro_Start_Click" & "|" & ComboBox_Macro.Text)
        End If
        ' Each later start is recorded in the same way once this flag is set.
        gv_RecordChosenMacro = True
        ' While a macro is already being played, gv_macro_edit is cleared for the nested run so
        ' its button lines execute instead of waiting. The flag is put back afterwards, because
        ' Macro_Start_Click always clears it on exit.
        If gv_macro_play_clicked = True Then
            'Macro record is on so there are two macros running
            Dim v_macro_edit As Boolean = gv_macro_edit

            gv_macro_edit = False
            Macro_Start_Click()
            gv_macro_edit = v_macro_edit
        Else
            Macro_Start_Click()
        End If
    End Sub


    ''' <summary>
    ''' Runs the macro named in ComboBox_Macro. A bare name such as "Daily" becomes
    ''' "C:\FileFilter\Macros\Daily.ffm" after all fields are reset. "FFReset.ffm" is taken from the
    ''' gv_folder data folder instead, and no reset is done for it. Any text that contains a
    ''' backslash is used as a full path.
    ''' </summary>
    Private Sub Macro_Start_Click()
        'The Start button is pressed when a .ffm file is chosen and all of the required bits / pieces if any have been entered
        'From here I need to read through and action the macro file
        Dim v_next_button As String = ""
        Dim v_rtn As String
        Dim v_macro_file As String
        Dim v_array() As String
        Dim sr As StreamReader
        Dim v_more_wait As Boolean = True

        ' Clears the previous step prompt so that an old label is not shown for this run.
        Textbox_Next_Button.Text = ""
        v_macro_file = ComboBox_Macro.Text
        ' Stays set until the run ends, even if the macro file does not exist.
        gv_macro_running = v_macro_file
        gv_macro_play = True 'Just put here in case the macro loaded is the one used to Stop recording
        Dim z_macro_play_msgBox As Boolean = True
        Groupbox_Macro.Visible = False

        If v_macro_file <> "" Then
            If v_macro_file.IndexOf("\") = -1 Then
                'Only macro name is passed
                If v_macro_file = "FFReset.ffm" Then
                    'This is the macro that resets the link
                    v_macro_file = "C:\FileFilter\" & gv_folder & "\FFReset.ffm"
                Else
                    'Run the reset all fields
                    ResetAllFields_Click()

                    Me.Text = gv_ProgramName & " - Macro running (" & v_macro_file & ")"
                    v_macro_file = "C:\FileFilter\Macros\" & v_macro_file & ".ffm"
                End If
            End If

            ' A missing file runs nothing, but the flags and the window title are still reset
            ' below.
            If File.Exists(v_macro_file) = True Then
                sr = New StreamReader(v_macro_file, True)
                ' The Finally closes the file when a line throws as well.
                Try
                Do 'Keep going until EOF is hit
                    v_rtn = sr.ReadLine()
                    ' Each line is "type|name|value". A DG or other non-BU line needs three
                    ' fields, and a BU line needs at least two. A blank line is passed over; any
                    ' other line with fewer fields throws here.
                    v_array = Split(v_rtn, "|")

                    ' Any line type other than BU, DG or blank is treated as a control assignment
                    ' of the value in the third field to the control in the second field.
                    If v_array(0) <> "BU" And v_array(0) <> "DG" And v_array(0) <> "" Then
                        Macro_Assign_Value(v_array(1), v_array(2))
                    End If
                    If v_array(0) = "DG" Then
                        Macro_Assign_DataGrid(v_array(1), v_array(2))
                    End If

                    ' A button line is run straight away in play mode; in edit mode it only sets
                    ' the prompt for the user and waits.
                    If v_array(0) = "BU" Then 'Option button
                        If gv_macro_edit = False Then
                            'Perform the button
                            Macro_Button_Press(v_array(1))

                            ' A linked macro name is in the third field. Fields are reset and the
                            ' macro runs by recursion through the same routine, so links can nest.
                            If v_array(1) = "Macro_Start_Click" Then
                                'This part fixes the bug for the link, as when the link macro is run it has to turn the macro_record off
                                'so that it doesn't record when the commands are first run
                                'What need to do is put it on & off either side of when it runs the link macro
                                'When the Link macro is run what if the macro record is left on ? It should still work ?

                                ResetAllFields_Click() 'Just reset the values to initial load
                                ComboBox_Macro.Text = v_array(2)

                                ' The nested run sets gv_macro_play to False on exit, so it is
                                ' saved here and restored after the call. The nested run also
                                ' clears gv_macro_running, gv_macro_edit and the window title, and
                                ' those are not restored here.
                                z_macro_play_msgBox = gv_macro_play 'This is so that the link macro starts recording / playing again afterwards
                                Macro_Start_Click() 'Call itself to run another macro

                                gv_macro_play = z_macro_play_msgBox 'Reset the macro_play flag
                            End If
                        Else
                            ' Edit mode maps the recorded button name to the menu path the user
                            ' would click, so the user can see which step comes next.
                            v_next_button = ""
                            Select Case v_array(1) 'Call button / textbox

                                Case "ResetAllFields_Click"
                                    v_next_button = "Menu-Options-Reset all fields"

                                Case "Macro_Start_Click" 'Linked macros
                                    v_next_button = "Play macro: " & v_array(2)

                                Case "Search_Click"
                                    v_next_button = "File - Search Button"
                                Case "Search_Within_Clip_Board_Click"
                                    v_next_button = "File - Search in clipboard"
                                Case "Search_Source_Clipboard_Click"
                                    v_next_button = "File - Use clipboard Button"
                                Case "Non_Numeric_Click"
                                    v_next_button = "File - Remove non numeric Button"
                                Case "ISBN10_Click"
                                    v_next_button = "File - ISBN10 Button"
                                Case "ISBN13_Click"
                                    v_next_button = "File - ISBN13 Button"
                                Case "View_Highlighted_File_Click"
                                    v_next_button = "File - View highlighted file Button"
                                Case "Search_In_Results_Click"
                                    v_next_button = "File - Search within this list Button"
                                Case "File_Sort_Results_Click"
                                    v_next_button = "File - Sort results A-Z Button"
                                Case "Filter_Sort_Grid_Click"
                                    v_next_button = "Filter - Sort results A-Z Button"
                                Case "Clear_Results_Click"
                                    v_next_button = "File - Clear results list Button"
                                Case "Use_Highlighted_File_Click"
                                    v_next_button = "File - Search in highlighted file Button"
                                Case "Copy_Results_To_Clipboard_Click"
                                    v_next_button = "File - Copy to clipboard Button"
                                Case "Filter_Click"
                                    v_next_button = "File - Filter results Button"
                                Case "Copy_Files_To_Folder_Click"
                                    v_next_button = "File - Copy listed files to a folder"
                                Case "Copy_To_An_Output_File_Click"
                                    v_next_button = "File - Save to file"

                                Case "Paste_Clip_Board_To_Listbox_Grid_Click"
                                    v_next_button = "Filter - Paste from clipboard"
                                Case "Untick_All_DataGridView_Results_Click"
                                    v_next_button = "Filter - Untick all"
                                Case "Tick_All_DataGridView_Results_Click"
                                    v_next_button = "Filter - Tick all"
                                Case "Refresh_Click"
                                    v_next_button = "Filter - Refresh columns"
                                Case "Dequote_Click"
                                    v_next_button = "Filter - De-quote file"
                                Case "Pivot_Grid_Click"
                                    v_next_button = "Filter - Single line"
                                Case "Refresh_Listbox_Grid"
                                    v_next_button = "Filter - Grid"
                                Case "Filter_Column_Click"
                                    v_next_button = "Filter - Filter column"
                                Case "Copy_Listbox_Grid_To_Clipboard_Click"
                                    v_next_button = "Filter - Copy listed items to clipboard"
                                Case "View_File_Click"
                                    v_next_button = "Filter - View file"

                                Case "File_Click"
                                    v_next_button = "Filter - Search within this list"
                                Case "Save_Cl"
                                    v_next_button = "Filter - Save to file"
                                Case "Filter_Convert_To_Columns_Click"
                                    v_next_button = "Filter - Convert"

                                Case "Move_Email_Click"
                                    v_next_button = "Move/email file - Move File / Send eMail"
                                Case "Unzip_Click"
                                    v_next_button = "Move/email file - Unzip file"
                                Case "Zip_Click"
                                    v_next_button = "Move/email file - Zip file"
                                Case "FTP_Add_To_List_Click"
                                    v_next_button = "Move/email file - Add to 'FTP Check List'"
                                Case "Download_Upload_Click"
                                    v_next_button = "Move/email file - Download to"

                                Case "FTP_Connect_Click"
                                    v_next_button = "FTP - Connect"

                                Case "Split_A_File_Click"
                                    v_next_button = "File renaming - Split file"
                            End Select

                            ' A name with no label, including an unknown one, hides the skip
                            ' button. Its step is neither run nor waited on.
                            Textbox_Next_Button.Text = v_next_button
                            If v_next_button <> "" Then
                                Button_Macro_Skip.Visible = True
                                Textbox_Next_Button.Visible = True
                            Else
                                Button_Macro_Skip.Visible = False
                            End If

                            ' A prompt with a label waits; a blank prompt makes the loop below
                            ' pass once and go on.
                            v_more_wait = True
                            If v_next_button = "" Then v_more_wait = False

                            Me.Refresh()
                            'Wait here until the Macro_skip button is chosen or the Play / Pause is clicked in the menu (gv_macro_edit = false)
                            Do
                                Application.DoEvents()
                                Thread.Sleep(50)
                                If gv_macro_edit = False Or gv_macro_skip = True Then
                                    v_more_wait = False
                                End If
                            Loop While v_more_wait = True
                            ' The skip flag is cleared so the next step waits for a fresh click.
                            ' If edit mode was turned off during the wait, the remaining button
                            ' lines are run instead of prompted.
                            gv_macro_skip = False
                            Application.DoEvents()
                            Me.Refresh()

                        End If
                    End If

                Loop Until sr.EndOfStream

                Finally
                sr.Close()
                End Try

            End If
        End If

        ' Still being in edit mode after the last line means the user stepped through the whole
        ' file, so the prompt now points to stopping the recording.
        If gv_macro_edit = True Then
            Textbox_Next_Button.Text = "Now select the 'Stop recording' from the Macros menu"
            Button_Macro_Skip.Visible = False
        End If

        ' Playback state is cleared on every exit path, including a missing file or a blank macro
        ' name.
        gv_macro_play = False
        gv_macro_edit = False 'This can be set false when the macro has been fully run
        gv_macro_running = ""
        Me.Text = gv_ProgramName
    End Sub

    ''' <summary>
    ''' Records the click while recording, then performs it, so a recorded step and a live click
    ''' take the same path.
    ''' </summary>
    Private Sub Button_Search_Source_Clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Search_Source_Clipboard.Click
        If gv_macro_record = True Then
            Macro_Output_Button("Search_Source_Clipboard_Click")
        End If
        Search_Source_Clipboard_Click()
    End Sub
    ''' <summary>
    ''' Nothing happens unless the clipboard holds text.
    ''' </summary>
    Private Sub Search_Source_Clipboard_Click()
        If Clipboard.GetDataObject().GetDataPresent(DataFormats.Text) = True Then 'Make sure the clipboard contains text data
            ' The textbox keeps the pasted text, and the file below is written from it.
            TextBox_Pasted_Data.Text = Clipboard.GetDataObject().GetData(DataFormats.Text)

            Dim z_sourcefile As String 'As a temp file in the c:\filefilter directory
            z_sourcefile = "C:\FileFilter\" & gv_folder & "\ClipboardTemp.txt"
            ' Overwrites the temp file, so only the current clipboard text is copied into
            ' Clipboard.txt.
            My.Computer.FileSystem.WriteAllText(z_sourcefile, TextBox_Pasted_Data.Text, False)

            Dim z_filetext_StreamReader As New StreamReader(File.OpenRead(z_sourcefile))

            CheckForOldFile("C:\FileFilter\" & gv_folder & "\Clipboard.txt")
            Dim z_filetext_StreamWriter As New StreamWriter(File.OpenWrite("C:\FileFilter\" & gv_folder & "\Clipboard.txt"))

            ' Copies the temp file into Clipboard.txt with each line trimmed, so leading and
            ' trailing spaces do not affect matching. A line "  9780  " is written as "9780".
            Do
                z_filetext_StreamWriter.WriteLine(Trim(z_filetext_StreamReader.ReadLine()))
            Loop Until z_filetext_StreamReader.EndOfStream
            z_filetext_StreamReader.Close()
            z_filetext_StreamReader.Dispose()
            z_filetext_StreamWriter.Close()
            z_filetext_StreamWriter.Dispose()

            ' The list-to-find box is given the path with the %FF% token in place of the gv_folder
            ' value used when the file was written.
            ComboBox_List_To_Find.Text = "C:\FileFilter\%FF%\Clipboard.txt"
            ' Clears the phrase option, so the pasted list is searched as a list rather than as a
            ' phrase.
            CheckBox_Search_For_Phrase.Checked = False

        End If
    End Sub

    ''' <summary>
    ''' Combobox.dat is deleted first because Save_Combobox opens it in append mode. Without the
    ''' delete, each save would add another copy of every list. An exception stops the remaining
    ''' saves and is logged.
    ''' </summary>
    Private Sub Save_Settings()
        Try
            Delete_File("C:\FileFilter\Data\Combobox.dat")
            Save_Combobox("ComboBox_File_To_Search", ComboBox_File_To_Search)
            Save_Combobox("ComboBox_List_To_Find", ComboBox_List_To_Find)
            Save_Combobox("ComboBox_Search_File_Types", ComboBox_Search_File_Types)
            Save_Combobox("ComboBox_Additional_Phrase", ComboBox_Additional_Phrase)
            Save_Combobox("ComboBox_Additional_Phrase1", ComboBox_Additional_Phrase1)
            Save_Combobox("ComboBox_Start_Of_Record", ComboBox_Start_Of_Record)
            Save_Combobox("ComboBox_End_Of_Record", ComboBox_End_Of_Record)
            Save_Combobox("ComboBox_File_Name", ComboBox_File_Name)
            Save_Combobox("ComboBox_Header_File", ComboBox_Header_File)
            Save_Combobox("ComboBox_Email_From", ComboBox_Email_From)

            Save_Combobox("ComboBox_Source_File", ComboBox_Source_File)
            Save_Combobox("ComboBox_Required_Associated_File", ComboBox_Required_Associated_File)
            Save_Combobox("ComboBox_Destination_File", ComboBox_Destination_File)
            Save_Combobox("ComboBox_Email_To", ComboBox_Email_To)
            Save_Combobox("ComboBox_Email_CC", ComboBox_Email_CC)
            Save_Combobox("ComboBox_Email_BCC", ComboBox_Email_BCC)
            Save_Combobox("ComboBox_Email_Subject", ComboBox_Email_Subject)
            Save_Combobox("ComboBox_Copy_FTP_File_To", ComboBox_Copy_FTP_File_To)
            Save_Combobox("ComboBox_FTP_File_List", ComboBox_FTP_File_List)
            Save_Combobox("ComboBox_FTP_Output_to_file", ComboBox_FTP_Output_to_file)
            Save_Combobox("ComboBox_FTP_File", ComboBox_FTP_File)
            Save_Combobox("ComboBox_FTP_Required_Associated_File", ComboBox_FTP_Required_Associated_File)
            Save_Combobox("ComboBox_Split_A_File_File_Record_End", ComboBox_Split_A_File_File_Record_End)
            Save_Combobox("ComboBox_Split_A_File_Record_Label", ComboBox_Split_A_File_Record_Label)

            Save_Combobox("ComboBox_Filter_Start_Of_Record", ComboBox_Filter_Start_Of_Record)
            Save_Combobox("ComboBox_Filter_End_Of_Record", ComboBox_Filter_End_Of_Record)
            Save_Combobox("ComboBox_MatchList", ComboBox_MatchList)
            Save_Combobox("ComboBox_Edit_FileToSearch", ComboBox_Edit_FileToSearch)
            Save_Combobox("ComboBox_View_FileToDisplay", ComboBox_View_FileToDisplay)
            Save_Combobox("ComboBox_Additional_File_Name", ComboBox_Additional_File_Name)

            ' The Output tab is passed TextBox_TitleNote1 as its title, but only tabs starting
            ' with "Note" have a title written, so that argument goes unused.
            Save_ScratchPad_NotesRTB("Output", Form_ScratchPad.TextBox_TitleNote1, Form_ScratchPad.RichTextBox_ScratchPadOutput)
            Save_ScratchPad_NotesRTB("Note1", Form_ScratchPad.TextBox_TitleNote1, Form_ScratchPad.RichTextBox_Note1)
            Save_ScratchPad_NotesRTB("Note2", Form_ScratchPad.TextBox_TitleNote2, Form_ScratchPad.RichTextBox_Note2)
            Save_ScratchPad_NotesRTB("Note3", Form_ScratchPad.TextBox_TitleNote3, Form_ScratchPad.RichTextBox_Note3)
            Save_ScratchPad_NotesRTB("Note4", Form_ScratchPad.TextBox_TitleNote4, Form_ScratchPad.RichTextBox_Note4)
            Save_ScratchPad_NotesRTB("Note5", Form_ScratchPad.TextBox_TitleNote5, Form_ScratchPad.RichTextBox_Note5)
            Save_ScratchPad_NotesRTB("Note6", Form_ScratchPad.TextBox_TitleNote6, Form_ScratchPad.RichTextBox_Note6)
            Save_ScratchPad_NotesRTB("Note7", Form_ScratchPad.TextBox_TitleNote7, Form_ScratchPad.RichTextBox_Note7)
            Save_ScratchPad_NotesRTB("Note8", Form_ScratchPad.TextBox_TitleNote8, Form_ScratchPad.RichTextBox_Note8)
        Catch excep As Exception
            ErrorLog("Save_Settings", excep.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one "name|item" line for each non-empty item, so several comboboxes share one file
    ''' and are told apart by the name field.
    ''' </summary>
    Private Sub Save_Combobox(ByVal v_type As String, ByVal cb As ComboBox)
        'v_type = text in the .dat file, cb = combobox to be saved
        Dim z_SaveFile As New System.IO.StreamWriter("C:\FileFilter\Data\Combobox.dat", True)
        Dim z_FP_nbr As Short
        Dim z_max_nbr As Short = 50
        ' The array has indexes 0 to 50, so it holds at most 51 items.
        Dim z_Array(z_max_nbr) As String
        'Fix comboboxes
        'Read through items in combobox, set the combo box array with correct values
        If cb.Items.Count > 0 Then
            ' The items are copied out before the tidy pass below changes the list, so each
            ' original item is passed exactly once.
            z_FP_nbr = cb.Items.Count - 1

            For z_ctr As Integer = 0 To z_FP_nbr
                z_Array(z_ctr) = CStr(cb.Items(z_ctr))
            Next

            ' The saved items are fed to AddDropDownItemTidy from last to first.
            For z_ctr As Integer = z_FP_nbr To 0 Step -1
                AddDropDownItemTidy(cb, z_Array(z_ctr))
            Next

            'Assign items to comboboxes
            For z_ctr As Integer = cb.Items.Count - 1 To 0 Step -1
                'Remove any empty combos - clean up old file
                If cb.Items(z_ctr) <> "" Then
                    z_SaveFile.Write(v_type & "|" & cb.Items(z_ctr))
                    z_SaveFile.WriteLine()
                End If
            Next
        End If
        z_SaveFile.Close()
        z_SaveFile.Dispose()

    End Sub


    ''' <summary>
    ''' Overwrites TextNote3.dat for "Note3", and also TitleNote3.dat for any tab starting with
    ''' "Note". "Output" writes only TextOutput.dat.
    ''' </summary>
    Private Sub Save_ScratchPad_NotesRTB(ByVal v_tab As String, ByVal v_Title As TextBox, ByVal v_Text As RichTextBox)
        'v_tab required as "Output" / "Note1", "Note2",....
        Dim z_SaveFile As New System.IO.StreamWriter("C:\FileFilter\Data\Text" & v_tab & ".dat", False)

        z_SaveFile.Write(v_Text.Text)
        z_SaveFile.Close()

        ' Only note tabs have an editable title. A second writer is opened on the title file; the
        ' first writer is already closed.
        If Microsoft.VisualBasic.Left(v_tab, 4) = "Note" Then
            z_SaveFile = New System.IO.StreamWriter("C:\FileFilter\Data\Title" & v_tab & ".dat", False)
            z_SaveFile.Write(v_Title.Text)
            z_SaveFile.Close()
        End If

        z_SaveFile.Dispose()

    End Sub


    ''' <summary>
    ''' Reads back the files written by Save_ScratchPad_NotesRTB with the same tab names and the
    ''' same "Note" prefix rule for titles.
    ''' </summary>
    Private Sub Load_ScratchPad_NotesRTB(ByVal v_tab As String, ByVal v_Title As TextBox, ByVal v_Text As RichTextBox)

        Dim z_OpenFile As StreamReader
        Dim z_dat_location As String
        Dim z_dat_location_title As String

        z_dat_location_title = "C:\FileFilter\Data\Title" & v_tab & ".dat"
        z_dat_location = "C:\FileFilter\Data\Text" & v_tab & ".dat"

        If Microsoft.VisualBasic.Left(v_tab, 4) = "Note" Then
            ' A missing file leaves the control's current text unchanged, so a tab that was never
            ' saved keeps its default text.
            If File.Exists(z_dat_location_title) = True Then
                z_OpenFile = New StreamReader(z_dat_location_title)
                v_Title.Text = z_OpenFile.ReadToEnd
                z_OpenFile.Close()
            End If
        End If

        If File.Exists(z_dat_location) = True Then
            z_OpenFile = New StreamReader(z_dat_location)
            v_Text.Text = z_OpenFile.ReadToEnd
            z_OpenFile.Close()
        End If

    End Sub

End Class
