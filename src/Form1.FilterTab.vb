' Keeps the filter tab's options, files and lists in step. Its main jobs are mutually exclusive
' option boxes, a clipboard import that writes FilterPasted.txt under C:\FileFilter\ plus
' gv_folder and rebuilds the grid from it, copying list boxes back to the clipboard, a
' case-insensitive duplicate log, and a rename run driven by a delimited lookup file. Most button
' handlers do two steps. They record the action name with Macro_Output_Button when gv_macro_record
' is True, then call a parameterless worker that holds the whole action. Long work is wrapped in a
' show/hide pair of indicator controls that pump messages so the indicator paints first.
Imports System.IO
Imports System.Text
Imports System.Net.Mail
Imports System.Xml.XPath
Imports System.Drawing.Text
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether v_item_to_use was seen before in this folder's FoundFilter.txt and reports
    ''' back through the ByRef v_print. A match sets it False and logs the item with its source line
    ''' v_read_line to Duplicates.txt. No match leaves the caller's value, and if that value is True
    ''' the item is appended so the next call finds it. Each call rereads the whole file, so the
    ''' cost grows with the number of items stored.
    ''' </summary>
    Private Sub Remove_Duplicates(ByRef v_item_to_use As Object, ByRef v_read_line As Object, ByRef v_print As Object)
        ' The file is created empty on first use because the reader below opens it without
        ' checking. Close releases the handle File.Create returns, which would otherwise block the
        ' reader and the append writer.
        If File.Exists("C:\FileFilter\" + gv_folder + "\FoundFilter.txt") = False Then
            File.Create("C:\FileFilter\" + gv_folder + "\FoundFilter.txt").Close()
        End If
        Dim V_Duplicates_Writer As StreamWriter
        Dim V_Found_Reader As New StreamReader("C:\FileFilter\" + gv_folder + "\FoundFilter.txt")
        Dim V_Found_Writer As StreamWriter
        Dim v_exists_flag As Boolean = False
        Dim v_temp_item_to_use As String

        ' The loop stops at the first match or after the last line has been read. The
        ' end-of-stream test comes after the compare, so the final line is compared too. As a
        ' post-test loop it runs one ReadLine even on an empty file.
        Do
            v_temp_item_to_use = Trim(UCase(V_Found_Reader.ReadLine))
            ' Both sides are trimmed and uppercased, so an item with leading or trailing spaces
            ' matches its stored copy.
            If v_temp_item_to_use = Trim(UCase(v_item_to_use)) Then
                v_print = False
                v_exists_flag = True
            End If
            If V_Found_Reader.EndOfStream Then
                v_exists_flag = True
            End If
        Loop Until v_exists_flag = True
        V_Found_Reader.Close()
        If v_print = True Then
            V_Found_Writer = New StreamWriter("C:\FileFilter\" + gv_folder + "\FoundFilter.txt", True)
            ' The item is stored as given, not uppercased, because every read is normalized before
            ' comparing. Example: a stored "Abc" and a later " ABC " both become "ABC", so the
            ' later one is a duplicate.
            V_Found_Writer.Write(v_item_to_use)
            V_Found_Writer.Write(vbNewLine)
            V_Found_Writer.Close()

        End If

        If v_print = False Then
            V_Duplicates_Writer = New StreamWriter("C:\FileFilter\" + gv_folder + "\Duplicates.txt", True)
            ' The item is logged in its trimmed uppercase stored form and the source line in full.
            ' The two WriteLine calls end the record and leave a blank line between records.
            V_Duplicates_Writer.Write("Duplicate item:" + v_temp_item_to_use)
            V_Duplicates_Writer.Write(vbNewLine)
            V_Duplicates_Writer.Write("Duplicate line:" & v_read_line)
            V_Duplicates_Writer.WriteLine()
            V_Duplicates_Writer.WriteLine()
            V_Duplicates_Writer.Close()

        End If


    End Sub

    ''' <summary>
    ''' Each of the seven split-option boxes, when ticked, unticks the other six and clears
    ''' TextBox_Split_Char, so at most one split choice is in force. Unticking one leaves the rest
    ''' alone. The unticks raise the other boxes' CheckedChanged events, but those handlers act only
    ''' on a tick, so the chain stops after one level.
    ''' </summary>
    Private Sub CheckBox_Tab_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Tab.CheckedChanged
        If CheckBox_Tab.Checked = True Then
            CheckBox_Pipe.Checked = False
            CheckBox_Comma.Checked = False
            CheckBox_Space.Checked = False
            CheckBox_Multi_Space.Checked = False
            CheckBox_Pre_Spaced.Checked = False
            TextBox_Split_Char.Text = ""
            CheckBox_HTML_Col_Break.Checked = False
        End If
    End Sub

    Private Sub CheckBox_Comma_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Comma.CheckedChanged

        If CheckBox_Comma.Checked = True Then
            CheckBox_Tab.Checked = False
            CheckBox_Pipe.Checked = False
            CheckBox_Space.Checked = False
            TextBox_Split_Char.Text = ""
            CheckBox_Multi_Space.Checked = False
            CheckBox_Pre_Spaced.Checked = False
            CheckBox_HTML_Col_Break.Checked = False
        End If


    End Sub

    Private Sub CheckBox_Pipe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Pipe.CheckedChanged
        If CheckBox_Pipe.Checked = True Then
            CheckBox_Tab.Checked = False
            CheckBox_Comma.Checked = False
            CheckBox_Space.Checked = False
            TextBox_Split_Char.Text = ""
            CheckBox_Multi_Space.Checked = False
            CheckBox_Pre_Spaced.Checked = False
            CheckBox_HTML_Col_Break.Checked = False
        End If

    End Sub

    Private Sub CheckBox_Space_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Space.CheckedChanged
        If CheckBox_Space.Checked = True Then
            CheckBox_Tab.Checked = False
            CheckBox_Comma.Checked = False
            CheckBox_Pipe.Checked = False
            TextBox_Split_Char.Text = ""
            CheckBox_Multi_Space.Checked = False
            CheckBox_Pre_Spaced.Checked = False
            CheckBox_HTML_Col_Break.Checked = False
        End If

    End Sub

    Private Sub CheckBox_Multi_Space_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Multi_Space.CheckedChanged
        If CheckBox_Multi_Space.Checked = True Then
            CheckBox_Tab.Checked = False
            CheckBox_Comma.Checked = False
            CheckBox_Pipe.Checked = False
            CheckBox_Space.Checked = False
            TextBox_Split_Char.Text = ""
            CheckBox_Pre_Spaced.Checked = False
            CheckBox_HTML_Col_Break.Checked = False
        End If

    End Sub

    Private Sub CheckBox_Pre_Spaced_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Pre_Spaced.CheckedChanged
        If CheckBox_Pre_Spaced.Checked = True Then
            CheckBox_Tab.Checked = False
            CheckBox_Comma.Checked = False
            CheckBox_Pipe.Checked = False
            CheckBox_Space.Checked = False
            TextBox_Split_Char.Text = ""
            CheckBox_Multi_Space.Checked = False
            CheckBox_HTML_Col_Break.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' The HTML column break box belongs to the same group. The clipboard import's tick of it
    ''' therefore unticks the other split boxes, and its later tick of comma unticks this box again.
    ''' </summary>
    Private Sub CheckBox_HTML_Col_Break_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_HTML_Col_Break.CheckedChanged
        If CheckBox_HTML_Col_Break.Checked = True Then
            CheckBox_Tab.Checked = False
            CheckBox_Comma.Checked = False
            CheckBox_Pipe.Checked = False
            CheckBox_Space.Checked = False
            TextBox_Split_Char.Text = ""
            CheckBox_Pre_Spaced.Checked = False
            CheckBox_Multi_Space.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Recording comes before the worker runs. Every recorded button below follows the same order.
    ''' </summary>
    Private Sub Button_Use_Highlighted_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Use_Highlighted_File.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Use_Highlighted_File_Click")
        End If
        Use_Highlighted_File_Click()

    End Sub

    Private Sub Use_Highlighted_File_Click()
        ' A result must be highlighted, because ToString on a missing selection throws. The
        ' directory search boxes are unticked along with the copy.
        ComboBox_File_To_Search.Text = ListBox_Results.SelectedItem.ToString
        Button_Use_Highlighted_File.Visible = False
        CheckBox_Search_Directory.Checked = False
        CheckBox_Search_Sub_Directories.Checked = False

    End Sub

    Private Sub Button_Clear_Results_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear_Results.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Clear_Results_Click")
        End If
        Clear_Results_Click()
        ' The goto-line range is reset only in this handler, not in Clear_Results_Click, so the
        ' clear inside File_Click keeps it. Maximum is lowered first, and NumericUpDown clamps
        ' Value to Maximum; Value is then set to 0 explicitly.
        NumericUpDown_GotoLineNumber.Maximum = 0
        NumericUpDown_GotoLineNumber.Value = 0
    End Sub

    Private Sub Clear_Results_Click()
        Listbox_Results_Items_Clear()
        Label_File_Selected_Line_Number.Text = "0"
    End Sub

    Private Sub Button_Untick_All_DataGridView_Results_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Untick_All_DataGridView_Results.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Untick_All_DataGridView_Results_Click")
        End If
        Untick_All_DataGridView_Results_Click()

    End Sub


    ''' <summary>
    ''' Only row 0 changes, one cell per column, and other rows keep their ticks. Rows(0) throws if
    ''' the grid has no rows.
    ''' </summary>
    Private Sub Untick_All_DataGridView_Results_Click()
        Dim v_column_count As Short

        For v_column_count = 0 To DataGridView_Results.Columns.Count - 1
            DataGridView_Results.Rows(0).Cells(v_column_count).Value = False
        Next v_column_count

    End Sub

    Private Sub Button_Tick_All_DataGridView_Results_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Tick_All_DataGridView_Results.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Tick_All_DataGridView_Results_Click")
        End If
        Tick_All_DataGridView_Results_Click()

    End Sub

    ''' <summary>
    ''' Mirror of the untick worker, setting the same row 0 cells to True.
    ''' </summary>
    Private Sub Tick_All_DataGridView_Results_Click()
        Dim v_column_count As Short

        For v_column_count = 0 To DataGridView_Results.Columns.Count - 1
            DataGridView_Results.Rows(0).Cells(v_column_count).Value = True
        Next v_column_count
    End Sub

    Private Sub Button_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_File.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("File_Click")
        End If
        File_Click()
    End Sub

    Private Sub File_Click()
        ' With an empty grid nothing is saved and the search settings stay as they were, though
        ' the tab switch below still happens. Otherwise Save_Click(False) runs and
        ' FilterResults.txt becomes the file to search, with directory search and every
        ' file-detail display box turned off.
        If ListBox_Grid.Items.Count > 0 Then
            Clear_Results_Click()
            Save_Click(False)
            ' %FF% sits where other paths in this file use gv_folder.
            ComboBox_File_To_Search.Text = "C:\FileFilter\%FF%\FilterResults.txt"
            CheckBox_Search_Directory.Checked = False
            CheckBox_Display_File_Name.Checked = False
            CheckBox_Display_Short_File_Name.Checked = False
            CheckBox_Display_File_Updated_Date.Checked = False
            CheckBox_Display_File_Created_Date.Checked = False
            CheckBox_Display_File_Size.Checked = False
        End If
        TabControl1.SelectedIndex = 0

    End Sub

    Private Sub NumericUpDown_Header_Line_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Header_Line.ValueChanged
        Refresh_Listbox_Grid()
    End Sub

    Private Sub Button_Refresh_Listbox_Grid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Refresh_Listbox_Grid.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Refresh_Listbox_Grid")
        End If
        Refresh_Listbox_Grid()
    End Sub

    Private Sub Button_Paste_Clip_Board_To_Listbox_Grid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Paste_Clip_Board_To_Listbox_Grid.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Paste_Clip_Board_To_Listbox_Grid_Click")
        End If
        Paste_Clip_Board_To_Listbox_Grid_Click()
    End Sub

    ''' <summary>
    ''' Replaces the grid's content with the clipboard text. HTML data takes priority: it goes
    ''' through StripHTML and the HTML column break box is ticked. Otherwise plain text is used and
    ''' that box is unticked. The text overwrites FilterPasted.txt, both file combos point at it,
    ''' and the grid is rebuilt. If the clipboard holds no text, the grid is left empty.
    ''' </summary>
    Private Sub Paste_Clip_Board_To_Listbox_Grid_Click()
        Dim v_file_dir As String
        Dim v_temp_string As String

        WorkingOn()
        ListBox_Grid.Items.Clear()
        v_temp_string = ""

        ' Determines whether the data is in a format you can use.
        If (Clipboard.GetDataObject.GetDataPresent(DataFormats.Text)) Then
            ' Yes it is, so display it in a text box.
            If (Clipboard.ContainsData(DataFormats.Html)) Then
                CheckBox_HTML_Col_Break.Checked = True
                TextBox_Pasted_Data.Text = StripHTML(Clipboard.GetDataObject.GetData(DataFormats.Html))
            Else
                CheckBox_HTML_Col_Break.Checked = False
                TextBox_Pasted_Data.Text = Clipboard.GetDataObject.GetData(DataFormats.Text)
            End If
            v_file_dir = "C:\FileFilter\" + gv_folder + "\FilterPasted.txt"
            ' ASCIIEncoding writes any character outside 0–127 as "?", so accented or symbol
            ' characters are changed in the file and in everything built from it.
            My.Computer.FileSystem.WriteAllText(v_file_dir, TextBox_Pasted_Data.Text, False, ASCIIEncoding.ASCII)
            ComboBox_File_Name.Text = "C:\FileFilter\%FF%\FilterPasted.txt"
            ComboBox_Header_File.Text = "C:\FileFilter\%FF%\FilterPasted.txt"
            ' If the header line was not already 0, this raises ValueChanged, which refreshes the
            ' grid once before the explicit refresh below.
            NumericUpDown_Header_Line.Value = 0
            Refresh_Listbox_Grid()
            ' For HTML input, ticking comma also unticks the HTML box through the split-box group.
            ' The refresh above therefore ran with the HTML box ticked, while Save_Click(False)
            ' runs with comma and quotes ticked instead.
            If CheckBox_HTML_Col_Break.Checked = True Then
                CheckBox_Comma.Checked = True
                CheckBox_Quotes.Checked = True
                Save_Click(False)
            End If
        End If
        WorkingOff()

    End Sub

    Private Sub Button_Search_Within_Clip_Board_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Search_Within_Clip_Board.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Search_Within_Clip_Board_Click")
        End If
        Search_Within_Clip_Board_Click()

    End Sub

    ''' <summary>
    ''' Unlike the grid import, this takes only the plain-text format and writes FilterPasted.txt
    ''' without the ASCII encoding. It also sets the search combo to the path built from gv_folder
    ''' rather than the %FF% form. It overwrites the same file the grid import uses.
    ''' </summary>
    Private Sub Search_Within_Clip_Board_Click()
        Dim v_file_dir As String

        ' Determines whether the data is in a format you can use.
        If (Clipboard.GetDataObject.GetDataPresent(DataFormats.Text)) Then
            TextBox_Pasted_Data.Text = Clipboard.GetDataObject.GetData(DataFormats.Text)
            v_file_dir = "C:\FileFilter\" + gv_folder + "\FilterPasted.txt"
            My.Computer.FileSystem.WriteAllText(v_file_dir, TextBox_Pasted_Data.Text, False)
            ComboBox_File_To_Search.Text = "C:\FileFilter\" + gv_folder + "\FilterPasted.txt"
            CheckBox_Search_Directory.Checked = False
            CheckBox_Display_File_Name.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the list's lines to the clipboard and passes the clipboard text to AddToScratchPad;
    ''' for the grid, item 0 is skipped. Trailing spaces are trimmed, and a blank item adds a line
    ''' break. A non-blank item gets a preceding break only once an earlier non-blank item exists.
    ''' Example: items "a", "", "b" give "a", a break, then a break and "b", leaving one blank line
    ''' between them as in the list. A leading blank item gives a leading break, trailing breaks are
    ''' trimmed before SetText, and an empty list leaves the clipboard untouched.
    ''' </summary>
    Public Sub CopyListBoxToClipboard(ByVal lb As ListBox, ByVal v_type As String)
        ' When programmatic macro action insert a header line into listbox_grid and remove from results
        ' .. start processing from line 1 not header line
        WorkingOn()
        Dim sb As New StringBuilder
        Dim i As Integer
        Dim str As String
        Dim numLines As Integer
        Dim v_start_line As Short = 0
        numLines = 0
        If v_type = "Listbox_Grid" Then
            v_start_line = 1
        End If

        ' Make sure there are some lines before we process
        If (lb.Items.Count > 0) Then
            ' Loop through its each line of text.
            For i = v_start_line To lb.Items.Count - 1
                str = lb.Items(i)
                str = str.TrimEnd()
                ' Add the line's text
                If str <> "" Then
                    ' This reduces the excess CRLF added by the stringbuilder
                    If numLines > 0 Then
                        sb.AppendLine()
                    End If
                    sb.Append(str)
                    numLines += 1
                Else
                    sb.AppendLine()
                End If
            Next

            ' Send the built string to the clipboard.
            My.Computer.Clipboard.SetText(sb.ToString.TrimEnd)
            ' The text is read back from the clipboard rather than taken from the builder, so the
            ' scratch pad gets exactly what the clipboard holds.
            AddToScratchPad(Clipboard.GetDataObject.GetData(DataFormats.Text))
        End If
        WorkingOff()
    End Sub
    Private Sub Button_Copy_Results_To_Clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Copy_Results_To_Clipboard.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Copy_Results_To_Clipboard_Click")
        End If
        Copy_Results_To_Clipboard_Click()
    End Sub

    Private Sub Copy_Results_To_Clipboard_Click()
        CopyListBoxToClipboard(ListBox_Results, "Listbox_Results")
    End Sub

    ''' <summary>
    ''' When the add-column box is ticked outside plain macro playback, the refresh waits for a
    ''' column header. With a header line above 0, the entry group is shown and the handler spins
    ''' until gv_new_column_header is set True elsewhere, pumping messages and sleeping 50 ms each
    ''' round. With no header line, the flag is set at once and the loop ends after one round. Other
    ''' events run during the wait, so this handler can be entered again, and the click is recorded
    ''' only after the wait ends.
    ''' </summary>
    Private Sub Button_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Refresh.Click
        'Special check and pause for add column macro play
        If CheckBox_Filter_Add_Column.Checked = True AndAlso (gv_macro_play = False Or gv_macro_edit = True) Then
            ' The flag is reset before the wait, not after it: each add-column refresh still waits
            ' for its header, and a second Refresh click during this wait, ended by the same
            ' header, no longer clears it before this wait has seen it.
            gv_new_column_header = False
            'Check for header then popup on the working display panel or pre-set the setting
            If NumericUpDown_Header_Line.Value > 0 Then
                GroupBox_New_Column_Header.Visible = True
                '*** Popup and stop if NOT automated macro ***
                If gv_Automated_Macro_Play = False Then
                    TextBox_New_Column_Header.Select()
                End If
            Else
                gv_new_column_header = True                         ' No header present so set flag as done
            End If                                                  ' Check and apply header value
            Do
                ' Both calls pump the message queue, since the local DoEvents wraps
                ' Application.DoEvents. The sleep keeps the spin from holding the processor
                ' between rounds.
                Application.DoEvents()
                DoEvents()
                Thread.Sleep(50)
            Loop Until gv_new_column_header = True
            GroupBox_New_Column_Header.Visible = False
        End If

        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Refresh_Click")
        End If
        Refresh_Click()

    End Sub

    Private Sub Refresh_Click()
        If ComboBox_File_Name.Text <> "" Then
            Save_ClRefresh()
        End If
    End Sub

    Private Sub Button_Copy_Listbox_Grid_To_Clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Copy_Listbox_Grid_To_Clipboard.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("Copy_Listbox_Grid_To_Clipboard_Click")
        End If
        Copy_Listbox_Grid_To_Clipboard_Click()
    End Sub

    Private Sub Copy_Listbox_Grid_To_Clipboard_Click()
        CopyListBoxToClipboard(ListBox_Grid, "Listbox_Grid")
    End Sub

    Private Sub Button_View_Highlighted_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_View_Highlighted_File.Click
        '*** Create Button_Click macro ***
        If gv_macro_record = True Then
            Macro_Output_Button("View_Highlighted_File_Click")
        End If
        View_Highlighted_File_Click()
    End Sub

    Private Sub View_Highlighted_File_Click()
        ' Like the use-file worker, this needs a highlighted result, because ToString on no
        ' selection throws.
        Display_Directory(ListBox_Results.SelectedItem.ToString, True)
    End Sub

    ''' <summary>
    ''' Each indicator pair below sets visibility and then pumps messages. The work they wrap runs
    ''' on the UI thread, and the change would not paint until that work finished.
    ''' </summary>
    Private Sub SearchingOn()
        TextBox_Searching.Visible = True
        DoEvents()
    End Sub
    Private Sub SearchingOff()
        TextBox_Searching.Visible = False
        DoEvents()
    End Sub
    ''' <summary>
    ''' Shows the count label and resets the temporary count to "0" while hiding it. MatchesOff
    ''' swaps them back, leaving the temporary label showing whatever count it then holds.
    ''' </summary>
    Private Sub MatchesOn()
        Label_Matches_Count.Visible = True
        Label_Matches_Count_Temp.Text = 0
        Label_Matches_Count_Temp.Visible = False
    End Sub

    Private Sub MatchesOff()
        Label_Matches_Count.Visible = False
        Label_Matches_Count_Temp.Visible = True
    End Sub

    Private Sub WorkingOn()
        TextBox_Working.Visible = True
        DoEvents()
    End Sub
    Private Sub WorkingOff()
        TextBox_Working.Visible = False
        DoEvents()
    End Sub
    ''' <summary>
    ''' The email and FTP pairs hide their action button while the working box shows, so it cannot
    ''' be clicked again until the matching Off call.
    ''' </summary>
    Private Sub EmailWorkingOn()
        Button_Move_Email.Visible = False
        TextBox_Email_Working.Visible = True
        DoEvents()
    End Sub
    Private Sub EmailWorkingOff()
        TextBox_Email_Working.Visible = False
        Button_Move_Email.Visible = True
        DoEvents()
    End Sub

    Private Sub FTPWorkingOn()
        Button_FTP_Connect.Visible = False
        TextBox_FTP_Working.Visible = True
        DoEvents()
    End Sub
    Private Sub FTPWorkingOff()
        TextBox_FTP_Working.Visible = False
        Button_FTP_Connect.Visible = True
        DoEvents()
    End Sub
    Private Sub Working_RenamingOn()
        TextBox_Working_Renaming.Visible = True
        DoEvents()
    End Sub
    Private Sub Working_RenamingOff()
        TextBox_Working_Renaming.Visible = False
        DoEvents()
    End Sub
    ''' <summary>
    ''' Runs Application.DoEvents so visibility changes paint before long work starts.
    ''' </summary>
    Private Sub DoEvents()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Removing duplicates excludes compare-where and remove-non-matches, and each of those unticks
    ''' this box when ticked. Both ISBN boxes and remove-non-numeric also untick it, though this box
    ''' does not untick them. Unticking it unticks and hides list-duplicates, and that uncheck
    ''' raises its handler, which hides the line-number box. The line-number box is hidden here too,
    ''' for the case where list-duplicates was already unticked and no event fires.
    ''' </summary>
    Private Sub CheckBox_Remove_Duplicates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Remove_Duplicates.CheckedChanged
        If CheckBox_Remove_Duplicates.Checked = True Then
            CheckBox_Compare_Where.Checked = False
            CheckBox_Remove_Non_Matches.Checked = False
            CheckBox_List_Duplicates.Visible = True
        Else
            CheckBox_List_Duplicates.Visible = True
            CheckBox_List_Duplicates.Checked = False
            CheckBox_List_Duplicates.Visible = False
            CheckBox_IncludeLineNumbers.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The line-number option is offered only while duplicates are listed, and its tick is left as
    ''' it is when hidden.
    ''' </summary>
    Private Sub CheckBox_List_Duplicates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_List_Duplicates.CheckedChanged
        If CheckBox_List_Duplicates.Checked = True Then
            CheckBox_IncludeLineNumbers.Visible = True
        Else
            CheckBox_IncludeLineNumbers.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Ticking shows the compare fields. Unticking hides them and clears both column boxes and the
    ''' compare value, so they are empty when shown again; the change-to fields are not touched
    ''' here.
    ''' </summary>
    Private Sub CheckBox_Compare_Where_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Compare_Where.CheckedChanged
        If CheckBox_Compare_Where.Checked = True Then
            CheckBox_Remove_Duplicates.Checked = False
            ComboBox_Compare_Where.Visible = True
            TextBox_Compare_Where_Value.Visible = True
            TextBox_Column1.Visible = True
            TextBox_Column2.Visible = True
            Label_Filter_Or1.Visible = True
            Label_Filter_Column1.Visible = True
            Label_Filter_Column2.Visible = True
            Label_Filter_Or1.Visible = True

        End If

        If CheckBox_Compare_Where.Checked = False Then
            ComboBox_Compare_Where.Visible = False
            TextBox_Compare_Where_Value.Visible = False
            TextBox_Column1.Visible = False
            TextBox_Column2.Visible = False
            TextBox_Column1.Text = ""
            TextBox_Column2.Text = ""
            TextBox_Compare_Where_Value.Text = ""
            Label_Filter_Or1.Visible = False
            Label_Filter_Column1.Visible = False
            Label_Filter_Column2.Visible = False
            Label_Filter_Or1.Visible = False
        End If
    End Sub

    Private Sub CheckBox_Remove_Non_Matches_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Remove_Non_Matches.CheckedChanged
        If CheckBox_Remove_Non_Matches.Checked = True Then
            CheckBox_Remove_Duplicates.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' ISBN-13 and ISBN-10 exclude each other and Change to. Hyphenation is offered only with
    ''' ISBN-13: unticking ISBN-13 or ticking ISBN-10 hides and unticks it. Unticking ISBN-10
    ''' changes nothing else.
    ''' </summary>
    Private Sub CheckBox_Convert_To_ISBN13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Convert_To_ISBN13.CheckedChanged
        If CheckBox_Convert_To_ISBN13.Checked = True Then
            CheckBox_Convert_To_ISBN10.Checked = False
            CheckBox_Change_To.Checked = False
            CheckBox_Remove_Duplicates.Checked = False
            CheckBox_Hyphenate.Visible = True
        Else
            CheckBox_Hyphenate.Visible = False
            CheckBox_Hyphenate.Checked = False
        End If


    End Sub

    Private Sub CheckBox_Convert_To_ISBN10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Convert_To_ISBN10.CheckedChanged
        If CheckBox_Convert_To_ISBN10.Checked = True Then
            CheckBox_Convert_To_ISBN13.Checked = False
            CheckBox_Change_To.Checked = False
            CheckBox_Remove_Duplicates.Checked = False
            CheckBox_Hyphenate.Visible = False
            CheckBox_Hyphenate.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' While compare-where is ticked with "Replace" in its combo, this box cannot stay unticked. An
    ''' untick is turned back into a tick here, which raises this handler again; the nested run
    ''' shows the change-to fields, then the outer run shows them again. Ticking unticks both ISBN
    ''' boxes, and unticking clears the change-to text.
    ''' </summary>
    Private Sub CheckBox_Change_To_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Change_To.CheckedChanged
        ' Check for running combo box macro 
        If CheckBox_Compare_Where.Checked = True Then
            If ComboBox_Compare_Where.Text = "Replace" Then
                CheckBox_Change_To.Checked = True
            End If
        End If


        If CheckBox_Change_To.Checked = True Then
            CheckBox_Convert_To_ISBN10.Checked = False
            CheckBox_Convert_To_ISBN13.Checked = False
            Label_Filter_Column3.Visible = True
            TextBox_Column3.Visible = True
            Label_Filter_Or2.Visible = True
            TextBox_Change_To.Visible = True
        End If

        If CheckBox_Change_To.Checked = False Then
            TextBox_Change_To.Text = ""
            Label_Filter_Column3.Visible = False
            TextBox_Column3.Visible = False
            Label_Filter_Or2.Visible = False
            TextBox_Change_To.Visible = False
        End If


    End Sub

    Private Sub ComboBox_Compare_Where_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Compare_Where.SelectedIndexChanged
        ' Replace needs the change-to text, so choosing it ticks Change to.
        If ComboBox_Compare_Where.SelectedItem = "Replace" Then CheckBox_Change_To.Checked = True
    End Sub

    Private Sub CheckBox_Remove_Non_Numeric_Chars_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Remove_Non_Numeric_Chars.CheckedChanged
        If CheckBox_Remove_Non_Numeric_Chars.Checked = True Then
            CheckBox_Remove_Duplicates.Checked = False
        End If

    End Sub

    Private Sub TextBox_Rename_File_To_Use_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_Rename_File_To_Use.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Allow a Drag 
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    ''' <summary>
    ''' Only the first dropped path is used. The rename button stays hidden until the rename worker
    ''' shows it again after a pass that finds both paths, so a preview comes before a real rename.
    ''' </summary>
    Private Sub TextBox_Rename_File_To_Use_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_Rename_File_To_Use.DragDrop
        Dim v_files_and_directories() As String
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Assign the files to an array. 
            v_files_and_directories = e.Data.GetData(DataFormats.FileDrop)

            TextBox_Rename_File_To_Use.Text = v_files_and_directories(0)
            Button_Rename_Files.Visible = False


        End If

    End Sub

    Private Sub TextBox_Directory_Name_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_Directory_Name.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Allow a Drag 
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    Private Sub TextBox_Directory_Name_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_Directory_Name.DragDrop
        Dim v_files_and_directories() As String
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Assign the files to an array. 
            v_files_and_directories = e.Data.GetData(DataFormats.FileDrop)
            ' Same first-path rule; the remove-non-numeric button is hidden after a drop.
            TextBox_Directory_Name.Text = v_files_and_directories(0)
            Button_Remove_Non_Numeric.Visible = False

        End If

    End Sub
    Private Sub Button_Preview_Rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Preview_Rename.Click
        ' The string "False" converts to the Boolean parameter, so a preview lists each rename
        ' without moving files, while the button below passes "True".
        Rename_Files_Click("False")
    End Sub
    Private Sub Button_Rename_Files_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Rename_Files.Click
        Rename_Files_Click("True")
    End Sub
    ''' <summary>
    ''' Reads the lookup file line by line and splits each line on TextBox_Rename_Split_Char. It
    ''' builds a from-name and a to-name from the columns chosen in the NumericUpDowns, adding a
    ''' suffix column where one applies. A preview lists the pairs; a real run moves each file
    ''' inside the chosen directory, lists success or the error, and goes on. If the lookup file or
    ''' the directory is missing, nothing is read and the rename button is hidden.
    ''' </summary>
    Private Sub Rename_Files_Click(ByVal v_rename As Boolean)

        Dim v_directory_name As String
        Dim v_text_split_char As String
        Dim v_header_code_array() As String
        Dim v_file_read_line As String
        Dim v_in_file_name As String
        Dim v_in_file_name_append As String
        Dim v_out_file_name As String
        Dim v_out_file_name_append As String

        Working_RenamingOn()
        v_text_split_char = TextBox_Rename_Split_Char.Text
        v_file_read_line = ""
        v_in_file_name = ""
        v_out_file_name = ""
        ' Check the required name files do exist
        v_directory_name = TextBox_Directory_Name.Text
        If File.Exists(TextBox_Rename_File_To_Use.Text) And Directory.Exists(TextBox_Directory_Name.Text) = True Then
            Dim aread_file As System.IO.StreamReader
            aread_file = New System.IO.StreamReader(TextBox_Rename_File_To_Use.Text)
            Dim in_file_name As String
            Dim out_file_name As String
            ListBox_Rename_Files.Items.Clear()
            If Strings.Right(v_directory_name, 1) <> "\" Then
                v_directory_name = v_directory_name + "\"
            End If
            ListBox_Rename_Files.Items.Add("Directory: " + v_directory_name)
            ' The end is tested before each line, so an empty lookup file gives no line to split.
            Try
            Do Until aread_file.EndOfStream
                in_file_name = ""
                out_file_name = ""
                v_in_file_name_append = ""
                v_out_file_name_append = ""
                v_file_read_line = aread_file.ReadLine()

                v_header_code_array = v_file_read_line.Split(v_text_split_char)

                ' A column beyond the line's fields leaves that name empty instead of failing. A
                ' blank line splits into one empty field, so any name taken from a column above 0
                ' is empty.
                If NumericUpDown_From_File_Name_Col.Value < v_header_code_array.Length Then
                    in_file_name = v_header_code_array(NumericUpDown_From_File_Name_Col.Value)
                End If

                ' A suffix column is used only if it exists and is neither name column, and a
                ' missing leading dot is added. Example: the line "old,new,txt" with split ",",
                ' from 0, to 1 and both suffixes 2 gives ".txt" to both, so "old.txt" is renamed
                ' "new.txt". Setting a suffix column equal to either name column turns that suffix
                ' off.
                If NumericUpDown_From_File_Name_Suffix_Col.Value < v_header_code_array.Length And NumericUpDown_From_File_Name_Suffix_Col.Value <> NumericUpDown_To_File_Name_Col.Value And NumericUpDown_From_File_Name_Suffix_Col.Value <> NumericUpDown_From_File_Name_Col.Value Then
                    v_in_file_name_append = v_header_code_array(NumericUpDown_From_File_Name_Suffix_Col.Value)
                    If Strings.Left(v_in_file_name_append, 1) <> "." Then
                        v_in_file_name_append = "." + v_in_file_name_append
                    End If
                End If

                If NumericUpDown_To_File_Name_Col.Value < v_header_code_array.Length Then
                    out_file_name = v_header_code_array(NumericUpDown_To_File_Name_Col.Value)
                End If

                If NumericUpDown_To_File_Name_Suffix_Col.Value < v_header_code_array.Length And NumericUpDown_To_File_Name_Suffix_Col.Value <> NumericUpDown_To_File_Name_Col.Value And NumericUpDown_To_File_Name_Suffix_Col.Value <> NumericUpDown_From_File_Name_Col.Value Then
                    v_out_file_name_append = v_header_code_array(NumericUpDown_To_File_Name_Suffix_Col.Value)
                    If Strings.Left(v_out_file_name_append, 1) <> "." Then
                        v_out_file_name_append = "." + v_out_file_name_append
                    End If
                End If
                v_in_file_name = in_file_name + v_in_file_name_append
                v_out_file_name = out_file_name + v_out_file_name_append
                If v_rename = False Then
                    ListBox_Rename_Files.Items.Add("Rename: " + v_in_file_name + "    To: " + v_out_file_name)
                End If

                If v_rename = True Then
                    Try
                        ' Source and target share the directory. A failed move, such as a missing
                        ' source or an existing target, is caught and listed with its message, and
                        ' the loop moves on to the next line.
                        File.Move(v_directory_name + v_in_file_name, v_directory_name + v_out_file_name)
                        ListBox_Rename_Files.Items.Add("Renamed: " + v_in_file_name + "    To: " + v_out_file_name)
                    Catch e As Exception
                        ListBox_Rename_Files.Items.Add("Failed: " + v_in_file_name + "    To: " + v_out_file_name)
                        ListBox_Rename_Files.Items.Add("Error " + e.Message)
                    End Try

                End If
                ' Pumping messages after each line lets the list show progress during long runs.
                DoEvents()
            Loop
            Finally
                ' The lookup file is closed also when a line fails.
                aread_file.Close()
            End Try
            ' The button appears after any pass in which both paths existed, whether it was a
            ' preview or a rename.
            Button_Rename_Files.Visible = True
        Else
            Button_Rename_Files.Visible = False

        End If
        Working_RenamingOff()
    End Sub
    Private Sub Button_Preview_Rmove_Non_Numeric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Preview_Rmove_Non_Numeric.Click
        ' Same string-to-Boolean pairing as the rename buttons: the preview passes "False" and the
        ' real run "True".
        Remove_Non_Numeric_Click("False")
    End Sub
    Private Sub Button_Remove_Non_Numeric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Remove_Non_Numeric.Click
        Remove_Non_Numeric_Click("True")
    End Sub

End Class
