' Restores each combo box's history of recent entries from a key|value data file, clears the text
' scratch pad file, and reloads the scratch pad notes. It also pivots the input file into
' Filter.txt under the gv_folder folder, turning each record's fields into one line per field, and
' passes the filter results path to UseNewFile before refreshing the grid. Checkbox handlers show
' or hide the controls that belong to each option. The move and email code adds typed values to
' the drop-down histories and checks the source file's age and size. Button handlers record a
' macro step when recording is on, then call a public routine that does the work.
Imports System.IO
Imports System.Net.Mail
Imports System.IO.Path
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Load_Settings()
        Dim strLine As String
        Dim arrLine() As String

        ' The combo box histories are restored only when this file exists, and gv_LoadSuccessful
        ' is set only on that path.
        If File.Exists("C:\FileFilter\Data\Combobox.dat") Then

            Dim sr As New StreamReader("C:\FileFilter\Data\Combobox.dat") 'Reads in and adds the most recently used Combo Box entries
            ' A Do...Loop Until body runs at least once, so an empty file still gets one ReadLine.
            ' That call returns Nothing, which VB treats as equal to "", so Continue Do jumps
            ' straight to the EndOfStream test and the loop ends.
            Do
                strLine = sr.ReadLine()
                If strLine = "" Then
                    Continue Do
                End If
                ' Each non-blank line is expected to hold a combo box name and a value separated
                ' by "|". Any fields after the second are ignored.
                arrLine = strLine.Split("|")
                ' A key with no value is skipped, so no blank entries are added to the drop-downs.
                If arrLine(1) = "" Then
                    Continue Do
                End If
                If arrLine(0) = "ComboBox_File_To_Search" Then
                    ' Inserting at index 0 reverses the file order. For example, lines
                    ' "ComboBox_Email_To|a" then "ComboBox_Email_To|b" give the items b, a, so the
                    ' last line saved for a box is shown first.
                    ComboBox_File_To_Search.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_List_To_Find" Then
                    ComboBox_List_To_Find.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Search_File_Types" Then
                    ComboBox_Search_File_Types.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Additional_Phrase" Then
                    ComboBox_Additional_Phrase.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Additional_Phrase1" Then
                    ComboBox_Additional_Phrase1.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Start_Of_Record" Then
                    ComboBox_Start_Of_Record.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_End_Of_Record" Then
                    ComboBox_End_Of_Record.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_File_Name" Then
                    ComboBox_File_Name.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Header_File" Then
                    ComboBox_Header_File.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Source_File" Then
                    ComboBox_Source_File.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Required_Associated_File" Then
                    ComboBox_Required_Associated_File.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Email_From" Then
                    ComboBox_Email_From.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Destination_File" Then
                    ComboBox_Destination_File.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Email_To" Then
                    ComboBox_Email_To.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Email_CC" Then
                    ComboBox_Email_CC.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Email_BCC" Then
                    ComboBox_Email_BCC.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Email_Subject" Then
                    ComboBox_Email_Subject.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Copy_FTP_File_To" Then
                    ComboBox_Copy_FTP_File_To.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_FTP_File_List" Then
                    ComboBox_FTP_File_List.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_FTP_Output_to_file" Then
                    ComboBox_FTP_Output_to_file.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_FTP_File" Then
                    ComboBox_FTP_File.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_FTP_Required_Associated_File" Then
                    ComboBox_FTP_Required_Associated_File.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Split_A_File_File_Record_End" Then
                    ComboBox_Split_A_File_File_Record_End.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Split_A_File_Record_Label" Then
                    ComboBox_Split_A_File_Record_Label.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Filter_Start_Of_Record" Then
                    ComboBox_Filter_Start_Of_Record.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Filter_End_Of_Record" Then
                    ComboBox_Filter_End_Of_Record.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_MatchList" Then
                    ComboBox_MatchList.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Edit_FileToSearch" Then
                    ComboBox_Edit_FileToSearch.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_View_FileToDisplay" Then
                    ComboBox_View_FileToDisplay.Items.Insert(0, (arrLine(1)))
                End If

                If arrLine(0) = "ComboBox_Additional_File_Name" Then
                    ComboBox_Additional_File_Name.Items.Insert(0, (arrLine(1)))
                End If

            Loop Until sr.EndOfStream
            sr.Close()
            ' Set only after the whole data file has been read and closed.
            gv_LoadSuccessful = True
        End If

        If File.Exists("C:\FileFilter\Data\TextScratchPad.dat") Then
            ' The text scratch pad file is removed on every load, whether or not the combo box
            ' data file existed.
            File.Delete("C:\FileFilter\Data\TextScratchPad.dat")
        End If

        Load_ScratchPad_NotesRTB("Output", Form_ScratchPad.TextBox_TitleNote1, Form_ScratchPad.RichTextBox_ScratchPadOutput)
        Load_ScratchPad_NotesRTB("Note1", Form_ScratchPad.TextBox_TitleNote1, Form_ScratchPad.RichTextBox_Note1)
        Load_ScratchPad_NotesRTB("Note2", Form_ScratchPad.TextBox_TitleNote2, Form_ScratchPad.RichTextBox_Note2)
        Load_ScratchPad_NotesRTB("Note3", Form_ScratchPad.TextBox_TitleNote3, Form_ScratchPad.RichTextBox_Note3)
        Load_ScratchPad_NotesRTB("Note4", Form_ScratchPad.TextBox_TitleNote4, Form_ScratchPad.RichTextBox_Note4)
        Load_ScratchPad_NotesRTB("Note5", Form_ScratchPad.TextBox_TitleNote5, Form_ScratchPad.RichTextBox_Note5)
        Load_ScratchPad_NotesRTB("Note6", Form_ScratchPad.TextBox_TitleNote6, Form_ScratchPad.RichTextBox_Note6)
        Load_ScratchPad_NotesRTB("Note7", Form_ScratchPad.TextBox_TitleNote7, Form_ScratchPad.RichTextBox_Note7)
        Load_ScratchPad_NotesRTB("Note8", Form_ScratchPad.TextBox_TitleNote8, Form_ScratchPad.RichTextBox_Note8)
    End Sub

    Private Sub Delete_File(ByVal v_file As String)
        ' Checking first means a missing file is simply ignored.
        If File.Exists(v_file) Then
            File.Delete(v_file)
        End If
    End Sub
    Private Sub Listbox_Results_Items_Clear()
        ListBox_Results.Items.Clear()
        ' The integer 0 is converted implicitly to the label text "0".
        Label_Matches_Count.Text = 0
    End Sub
    Private Sub Button_Pivot_Grid_Click(sender As Object, e As EventArgs) Handles Button_Pivot_Grid.Click
        ' The click is recorded as a named macro step before it runs, so playback can call the
        ' same public routine.
        If gv_macro_record Then
            Macro_Output_Button("Pivot_Grid_Click")
        End If
        Pivot_Grid_Click()
    End Sub

    Public Sub Pivot_Grid_Click()
        'Reads in the value of the File to Search & flips the row and columns

        Dim sr As StreamReader 'Reading variable
        Dim sw As StreamWriter 'Writing variable
        Dim v_row_counter As Int16
        Dim v_column_index As Short
        Dim v_multi_delim As Boolean
        Dim v_header_row() As String
        Dim v_header_element_count As Integer
        Dim v_header_row_data As String
        Dim v_file As String
        Dim v_new_split_char As String = ""
        Dim v_filter_results As String = "C:\FileFilter\%FF%\FilterResults.txt"
        Dim arrline() As String
        Dim v_field_count As Integer
        Dim v_counter As Integer
        Dim v_file_backup_dir As String
        Dim v_multi_delim_used As Boolean = False
        Dim v_longest_record As Short = 0


        v_row_counter = 0

        GetSplitChar(v_new_split_char) 'Collects the seperator using in this file
        ' The separator is kept in a global as well as locally, so later import code can use it.
        gv_split_char_import = v_new_split_char

        v_file = ReturnCorrectFileName(ComboBox_File_Name.Text)

        ' If the resolved file does not exist, nothing is written and none of the controls are
        ' reset.
        If Not File.Exists(v_file) Then
            Exit Sub
        End If

        sr = New StreamReader(File.OpenRead(v_file)) 'Applies file to be read
        ' File.OpenWrite writes from the start without truncating, so if Filter.txt still exists
        ' at this point, any older content beyond the new output's length would remain.
        CheckForOldFile("C:\FileFilter\" & gv_folder & "\Filter.txt")
        sw = New StreamWriter(File.OpenWrite("C:\FileFilter\" & gv_folder & "\Filter.txt"))

        v_column_index = 0
        v_multi_delim = False

        Try
        Do
            v_counter += 1
            ' The trimmed current input line is held in this variable, even though its name
            ' suggests a backup directory.
            v_file_backup_dir = Trim(sr.ReadLine())

            ' Tab characters are stripped from every line unless the tab option is checked.
            If CheckBox_Tab.Checked = False Then
                v_file_backup_dir = v_file_backup_dir.Replace(Chr(9), "")
            End If
            'Writes all values from header row to the top of the first record
            If NumericUpDown_Header_Line.Value > 0 And v_counter = 1 Then
                ' When a header line is set, the header comes from the second item in ListBox_Grid
                ' and is always split on "|", whatever the file's separator. The first line read
                ' from the file is not written.
                v_header_row_data = ListBox_Grid.Items(1)
                v_header_row = v_header_row_data.Split("|")
                v_header_element_count = v_header_row.Count - 1
                For i = 0 To v_header_element_count
                    v_header_row(i) = Trim(v_header_row(i).Trim(""""))
                    If Len(v_header_row(i)) > v_longest_record Then
                        v_longest_record = Len(v_header_row(i))
                    End If
                Next
                For i = 0 To v_header_element_count
                    ' Each header is padded to the longest header's length and then followed by
                    ' "|". For example, "Id" and "Name" become "Id  |" and "Name|", so the values
                    ' line up in one column.
                    v_header_row(i) = v_header_row(i).PadRight(v_longest_record)
                    v_header_row(i) += "|"
                Next
                If v_header_row.Count > 0 Then
                    ' Split always returns at least one element, so this flag is set whenever the
                    ' header branch runs. That switches every later record into header mode.
                    v_multi_delim_used = True
                End If
                ' In header mode the write loop runs from 0 to the last header index.
                v_row_counter = v_header_element_count
            Else
                'Writes values below header row to the first column and removes any double quotes
                If gv_check_quotes_import Then 'Addresses the $Missing-ID$ error which occurs 
                    'when double quotes are used and the record contains delimeters within the double quotes.
                    'When double quotes are removed from the fields, the number of fields in the record is 
                    'not equal to the number of fields in the header row so the field values are skewed
                    'to fix the issue, the double quotes are removed from the fields containing delimeters
                    CheckDoubleQuotes(v_file_backup_dir, v_new_split_char)
                    ' When the quotes option is on, the line is passed to CheckDoubleQuotes and
                    ' then split on the backtick character, not on the file's separator.
                    arrline = v_file_backup_dir.Split("`")
                Else
                    arrline = v_file_backup_dir.Split(v_new_split_char)
                End If
                v_field_count = arrline.Count - 1
                If v_multi_delim_used = False Then
                    ' Without a header, the bound is the field count rather than the last index.
                    ' The loop therefore runs one extra time and writes a blank line after each
                    ' record's fields. For example, "a,b" gives the lines "a", "b" and then an
                    ' empty line.
                    v_row_counter = arrline.Count

                End If
                v_header_element_count = v_field_count
                'Writes to each column in a row
                For i = 0 To v_row_counter
                    ' In header mode each output line is a padded header plus that record's value.
                    ' For example, headers Id and Name with the record "7,Bob" give "Id  |7" and
                    ' "Name|Bob". A record with fewer fields writes only the header for the
                    ' missing ones, and fields beyond the last header are not written.
                    If v_multi_delim_used = True AndAlso i <= v_header_row.Count - 1 Then
                        sw.Write(v_header_row(i))
                    End If
                    If i <= v_field_count Then
                        ' Surrounding double quotes are removed from each value as it is written.
                        sw.Write(arrline(i).Trim(""""))
                    End If
                    sw.WriteLine()


                Next

            End If
        Loop Until sr.EndOfStream
        Finally
            ' The streams are closed in Finally, so both files are released even if a read, split
            ' or write throws.
            sr.Close()
            sw.Close()
        End Try
        ' The grid is switched to the fixed filter results path, not to the Filter.txt just
        ' written under gv_folder.
        UseNewFile(v_filter_results)

        ComboBox_Header_File.Text = ""
        ' The header, comma and quote settings are cleared after a pivot, so the next grid load
        ' does not reuse them.
        NumericUpDown_Header_Line.Value = 0
        CheckBox_Comma.Checked = False
        CheckBox_Quotes.Checked = False
        Refresh_Listbox_Grid()
    End Sub

    Private Sub CheckBox_Trim_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Trim.CheckedChanged
        If CheckBox_Trim.Checked = True Then
            ' The other checkbox is unchecked first. If it was checked, its own handler runs and
            ' hides the shared controls, and the lines below then show them again. If this order
            ' were reversed, the controls would end up hidden.
            CheckBox_Filter_Pad.Checked = False
            ' The trim and pad options share the same label and inputs; only the label text tells
            ' the user which option is active.
            Label_Filter_Pad_Columns.Text = "         Characters"
            Label_Filter_Pad_Columns.Visible = True
            ComboBox_Trim.Visible = True
            NumericUpDown_Trim.Visible = True
            TextBox_Pad_Char.Visible = True
        Else
            Label_Filter_Pad_Columns.Visible = False
            ComboBox_Trim.Visible = False
            NumericUpDown_Trim.Visible = False
            TextBox_Pad_Char.Visible = False
        End If
    End Sub

    Private Sub CheckBox_Filter_Pad_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Filter_Pad.CheckedChanged
        If CheckBox_Filter_Pad.Checked = True Then
            ' Unchecking trim first lets its handler hide the shared controls before they are
            ' shown again for padding.
            CheckBox_Trim.Checked = False
            Label_Filter_Pad_Columns.Text = "Set column width to"
            Label_Filter_Pad_Columns.Visible = True
            ComboBox_Trim.Visible = True
            NumericUpDown_Trim.Visible = True
            TextBox_Pad_Char.Visible = True
        Else
            Label_Filter_Pad_Columns.Visible = False
            ComboBox_Trim.Visible = False
            NumericUpDown_Trim.Visible = False
            TextBox_Pad_Char.Visible = False
        End If
    End Sub

    Private Sub CheckBox_Copy_File_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Copy_File.CheckedChanged
        If CheckBox_Copy_File.Checked = True Then
            GroupBox_New_File_Details.Visible = True
            ' The unzip button appears only when the source file name ends in ZIP, in any letter
            ' case. For example, "data.zip" becomes "DATA.ZIP", whose last three characters match.
            ' The zip button is shown whenever the option is checked.
            If Microsoft.VisualBasic.Right(UCase(ComboBox_Source_File.Text), 3) = "ZIP" Then
                Button_Unzip.Visible = True
            End If
            Button_Zip.Visible = True
        Else
            GroupBox_New_File_Details.Visible = False
            Button_Unzip.Visible = False
            Button_Zip.Visible = False
        End If
    End Sub

    Private Sub CheckBox_Send_An_Email_File_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Send_An_Email.CheckedChanged
        If CheckBox_Send_An_Email.Checked = True Then
            ' The email details group is shown only while this option is checked.
            GroupBox_Email_Details.Visible = True
        Else
            GroupBox_Email_Details.Visible = False
        End If
    End Sub
    Private Sub Move_Email_Comboboxes()

        ' During automated macro playback no values are added to the drop-down histories.
        If gv_Automated_Macro_Play = False Then
            ' Only combo boxes with typed text are passed to AddDropDownItem, so empty entries
            ' never join the history lists.
            If Not ComboBox_Source_File.Text = "" Then
                AddDropDownItem(ComboBox_Source_File)
            End If

            If Not ComboBox_Required_Associated_File.Text = "" Then
                AddDropDownItem(ComboBox_Required_Associated_File)
            End If

            If Not ComboBox_Email_From.Text = "" Then
                AddDropDownItem(ComboBox_Email_From)
            End If

            If Not ComboBox_Destination_File.Text = "" Then
                AddDropDownItem(ComboBox_Destination_File)
            End If

            If Not ComboBox_Email_To.Text = "" Then
                AddDropDownItem(ComboBox_Email_To)
            End If

            If Not ComboBox_Email_CC.Text = "" Then
                AddDropDownItem(ComboBox_Email_CC)
            End If

            If Not ComboBox_Email_BCC.Text = "" Then
                AddDropDownItem(ComboBox_Email_BCC)
            End If

            If Not ComboBox_Email_Subject.Text = "" Then
                AddDropDownItem(ComboBox_Email_Subject)
            End If

        End If
    End Sub
    ''' <summary>
    ''' The parameter has no declared type, so it arrives as Object. The function returns True
    ''' unless the age or size test rejects the path, and it also returns True when the path is
    ''' neither a file nor a directory.
    ''' </summary>
    Private Function Move_Email_CheckFileDates(v_source_file)
        'Checks source file meets the criteria to determine if record count should be output
        'Checks when the file was last changed
        'Checks when the file was created
        'Checks the creation date against the number of minutes entered by user.


        Dim v_created_timespan As TimeSpan
        Dim v_date_created As DateTime
        Dim v_file_size As Integer = 0
        Dim v_file_minutes As Integer
        Dim v_file_can_be_output As Boolean = True
        Dim v_file_can_be_processed As Boolean = True

        ' The processing flag is initialised to True and never changed, so only the existence
        ' checks decide this condition.
        If (File.Exists(v_source_file) Or Directory.Exists(v_source_file)) And v_file_can_be_processed Then

            If File.Exists(v_source_file) Then
                Dim fileObjInfo As New FileInfo(v_source_file)
                v_file_size = fileObjInfo.Length
                v_date_created = fileObjInfo.CreationTime
                ' Age is measured from the last write time, not from the creation time stored
                ' above.
                v_created_timespan = Date.Now - fileObjInfo.LastWriteTime
            End If

            If Directory.Exists(v_source_file) Then
                Dim dirObjInfo As New DirectoryInfo(v_source_file)
                ' A directory counts as zero bytes, so any positive minimum size refuses a
                ' directory.
                v_file_size = 0
                v_date_created = dirObjInfo.CreationTime
                v_created_timespan = Date.Now - dirObjInfo.LastWriteTime
            End If
            'Check file creation date meets users criteria
            v_file_minutes = ((NumericUpDown_Email_Days.Value * 24) * 60) 'Converts the days entered by user into minutes
            ' Days, hours and minutes are combined into one threshold. For example, 1 day, 2 hours
            ' and 30 minutes gives 1440 + 120 + 30 = 1590 minutes.
            v_file_minutes = v_file_minutes + (NumericUpDown_Email_Hours.Value * 60) 'Converts the hours entered into minutes and adds to days in minutes
            v_file_minutes = v_file_minutes + NumericUpDown_Email_Minutes.Value 'Adds minutes to the day & hours value

            If v_file_minutes > 0 Then 'Checks file was created inside the users criteria
                ' Output is allowed only when the last write is older than the threshold. A
                ' threshold of 0 skips the age test entirely.
                If v_created_timespan.TotalMinutes > v_file_minutes Then
                    v_file_can_be_output = True
                Else
                    v_file_can_be_output = False
                End If
            End If
            'Checks file size meets users criteria. Below the minimum the file is refused; meeting it
            ' leaves the age test's answer.
            If NumericUpDown_Minimum_Byte_Size.Value > 0 Then
                If v_file_size < NumericUpDown_Minimum_Byte_Size.Value Then
                    v_file_can_be_output = False
                End If
            End If

        End If

        Return v_file_can_be_output

    End Function

    Private Sub Button_Move_Email_Click(sender As Object, e As EventArgs) Handles Button_Move_Email.Click

        ' The click is recorded as a macro step before the shared routine runs, just as the pivot
        ' button does.
        If gv_macro_record Then
            Macro_Output_Button("Move_Email_Click")
        End If
        Move_Email_Click()

    End Sub

End Class
