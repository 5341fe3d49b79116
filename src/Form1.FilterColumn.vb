' Builds the column-filter output for a delimited text file shown in the form's hidden results
' grid, using the ticked cells of row 0 as the column selection and each column's DisplayIndex as
' the output order. Save_Click writes the ticked columns, plus an optional header row, to
' Filter.txt in the working folder and then copies that file to the chosen target through
' UseNewFile. Filter_Column_Click either passes lines through Filter_Options or, in duplicate
' mode, collects value and row keys and then rereads the source, keeping only the first row of
' each repeated value. Both routines delete their scratch files with CheckForOldFile before
' writing and finish by pointing ComboBox_File_Name at the new result.
Imports System.IO
Imports System.Text
Imports System.Collections.Specialized

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the save without any dialog, so it goes to the macro file name when a macro is playing
    ''' and to the default FilterResults.txt otherwise.
    ''' </summary>
    Private Sub Save_ClRefresh()

        Save_Click(False)

    End Sub

    ''' <summary>
    ''' v_display controls whether a save dialog may appear and whether a macro button is recorded;
    ''' the data is always read from ComboBox_File_Name and staged in Filter.txt.
    ''' </summary>
    Private Sub Save_Click(ByVal v_display As Boolean)

        'Saves the ticked columns in their displayed order

        Dim l_line_data As String                     'line of data from file

        Dim l_Save_File As StreamReader
        Dim l_Target_File, l_Header_File As StreamWriter
        Dim l_new_line As Text.StringBuilder          'new line of data 
        Dim l_CC As Short                             'count of columns written on the line
        Dim l_Column_List(), l_C(), l_filter_name, l_split_char As String
        Dim l_C_col() As String                       'columns to write
        Dim l_cols_to_write As Short                  'last column number in the results grid
        Dim l_first_line As Boolean
        Dim l_Col_Headers As String   'Column header titles
        Dim l_Col_Header_File As String = ""
        Dim j As Int32                                'loop count
        Dim l_C_count As Short                        'count of ticked columns less one

        Dim l_header_count As Short                   'count of columns written on the header line

        Dim l_next_save_file As String = ""
        Dim k As Int32 = 0 'count of lines
        Dim l_check_last_file, l_Check_Last_Col_Header As String

        Dim l_temp_save, l_temp_header As String

        Dim l_ColumnOrder As Short()
        Dim m As Integer

        Dim l_h As Integer
        Dim l_header_line As Decimal
        l_new_line = New Text.StringBuilder
        l_Col_Headers = ""
        l_split_char = ""

        ' Both arrays get one slot per grid column, so l_C_col(n) holds source field n and
        ' l_ColumnOrder(d) holds the column shown at display position d.
        l_cols_to_write = DataGridView_Results.ColumnCount - 1
        ReDim l_ColumnOrder(l_cols_to_write)
        ReDim l_C_col(l_cols_to_write)
        l_filter_name = "Excel (*.csv)|*.csv|Plain text (*.txt)|*.txt"

        ' And binds tighter than Or, so this is (display and not playing) or editing; when editing
        ' without v_display neither inner assignment runs and the name stays empty, which falls
        ' through to the default path below.
        If v_display = True And gv_macro_play = False Or gv_macro_edit = True Then

            If gv_macro_edit = True And v_display = True Then

                l_next_save_file = Save_File(gv_Save_Click, l_filter_name)

            Else

                If v_display = True Then l_next_save_file = Save_File("", l_filter_name)

            End If

        Else

            ' With no dialog, a played macro reuses the file name it recorded, and any other
            ' silent call uses the default results file.
            If gv_macro_play = False Then l_next_save_file = "C:\FileFilter\%FF%\FilterResults.txt"
            If gv_macro_play = True Then l_next_save_file = gv_Save_Click
        End If

        'Use the default file name if none was given
        If l_next_save_file = "" Then l_next_save_file = "C:\FileFilter\%FF%\FilterResults.txt"


        ' The resolved name is stored even for silent saves, but a macro button is only emitted
        ' when the save came from the user.
        If gv_macro_record = True Then

            gv_Save_Click = l_next_save_file
            If v_display = True Then Macro_Output_Button("Save_Cl")

        End If

        WorkingOn()

        ' The raw combo texts are kept so they can be put back after the work, while the resolved
        ' names are used for File.Exists and the readers.
        l_check_last_file = ComboBox_File_Name.Text

        ComboBox_File_Name.Text = ReturnCorrectFileName(l_check_last_file)

        l_Check_Last_Col_Header = ComboBox_Header_File.Text

        ComboBox_Header_File.Text = ReturnCorrectFileName(l_Check_Last_Col_Header)

        'If the source file exists..

        If File.Exists(ComboBox_File_Name.Text) Then

            ' Starting at -1 makes this the number of separators: with three ticked columns it
            ' ends at 2, so the separator goes after the first two values only.
            l_C_count = -1

            For j = 0 To l_cols_to_write

                'DataGridView_Results is a hidden dataview table box on the form
                'Row 0, not shown, displays the ticked column.

                'Check how many columns are ticked

                If DataGridView_Results.Rows.Item(0).Cells(j).Value = True Then

                    l_C_count = l_C_count + 1

                End If

            Next

            'Create file for selected columns

            'Get a list of column numbers in DataGridView_Results with the ticked ones included
            'First disregard the display order of the columns, for instance, third
            'column on display may be the tenth column in this dataview table.

            For j = 0 To l_cols_to_write

                ' Inverts the display mapping; if grid column 9 is shown third, l_ColumnOrder(2) =
                ' 9, so later loops over j walk the columns in the order the user sees.
                l_ColumnOrder(DataGridView_Results.Columns(j).DisplayIndex) = j

            Next

            'Get column titles

            If NumericUpDown_Header_Line.Value > 0 And ComboBox_Header_File.Text <> "" Then

                ' Only the Nth line is kept: earlier lines overwrite l_Col_Headers. If the file is
                ' shorter, ReadLine returns Nothing and Trim turns it into "", so no header is
                ' written.
                If File.Exists(ComboBox_Header_File.Text) Then

                    'Read column titles' line
                    l_Save_File = New StreamReader(File.OpenRead(ComboBox_Header_File.Text))

                    'Find line number in results to add to output
                    For l_header_line = 1 To NumericUpDown_Header_Line.Value

                        l_Col_Headers = Trim(l_Save_File.ReadLine())

                    Next

                    l_Save_File.Close()

                End If

            End If

            'Open the source file

            l_Save_File = New StreamReader(File.OpenRead(ComboBox_File_Name.Text))

            'Delete the output file if it exists

            CheckForOldFile("C:\FileFilter\" & gv_folder & "\Filter.txt")
            ' Append is False and the old file was deleted first, so Filter.txt is always
            ' rewritten from scratch as ASCII text.
            l_Target_File = New StreamWriter("C:\FileFilter\" & gv_folder & "\Filter.txt", False, System.Text.Encoding.ASCII)

            'Gets the character used to split the data - word, comma, tab.
            'Stores in global variable gv_split_char_import
            'Stores actual word or symbol in l_split_char
            GetSplitChar(l_split_char)

            ' From here l_filter_name holds the input delimiter used by Split, and l_split_char
            ' holds the separator written to the output.
            l_filter_name = gv_split_char_import

            'Create & save the new line of column titles into the output file
            'Get the titles, CheckDoubleQuotes() handles titles enclosed in quotes
            If l_Col_Headers <> "" Then

                CheckForOldFile("C:\FileFilter\" & gv_folder & "\FileHeader.txt")
                l_Header_File = New StreamWriter(File.OpenWrite("C:\FileFilter\" & gv_folder & "\FileHeader.txt"))

                If gv_check_quotes_import Then

                    CheckDoubleQuotes(l_Col_Headers, l_filter_name)
                    ' After CheckDoubleQuotes the fields are split on a backtick instead of the
                    ' delimiter, so delimiters inside quoted titles are not treated as column
                    ' breaks.
                    l_Column_List = l_Col_Headers.Split(CChar("`"))

                Else

                    ' CChar keeps only the first character, so a multi-character delimiter splits
                    ' on its first character.
                    l_Column_List = l_Col_Headers.Split(CChar(l_filter_name))

                End If

                l_header_count = 0

                ' A header with more titles than the grid has columns needs a larger array; ReDim
                ' without Preserve clears it, which is harmless because it is refilled next.
                If (l_Column_List.Count - 1) > l_cols_to_write Then

                    ReDim l_C_col(l_Column_List.Count)

                End If

                ' Titles land at their source positions; positions with no title keep Nothing,
                ' which StringBuilder.Append adds as nothing.
                For j = 0 To l_Column_List.Count - 1

                    If CheckBox_Quotes.Checked = True Then

                        l_C_col(j) = Chr(34) + Trim(l_Column_List(j)) + Chr(34)

                    Else

                        l_C_col(j) = Trim(l_Column_List(j))

                    End If

                Next

                'DataGridView_Results is a dataview table on the form, hidden, showing
                'the columns which are ticked, but may be in the wrong display order

                For j = 0 To l_cols_to_write

                    ' Same ordering and separator rule as the data lines below, so the rebuilt
                    ' header can be compared to each rebuilt data line.
                    If DataGridView_Results.Rows.Item(0).Cells(l_ColumnOrder(j)).Value = True Then

                        l_new_line.Append(l_C_col(l_ColumnOrder(j)))
                        If l_split_char <> "" AndAlso l_header_count < l_C_count Then l_new_line.Append(l_split_char)

                        l_header_count = l_header_count + 1

                    End If

                Next

                l_Col_Headers = l_new_line.ToString
                l_new_line.Length = 0
                l_filter_name = gv_split_char_import

                ' After the restore at the end, the header combo points at the new FileHeader.txt
                ' instead of the old header source.
                l_Check_Last_Col_Header = "C:\FileFilter\%FF%\FileHeader.txt"
                l_temp_header = l_Col_Headers

                ' The extra column's title goes only into the written header; l_Col_Headers keeps
                ' the plain form used for the duplicate-header check.
                If CheckBox_Filter_Add_Column.Checked Then

                    l_temp_header = l_temp_header & l_split_char & TextBox_New_Column_Header.Text
                    TextBox_New_Column_Header.Text = ""

                End If

                ' TrimEnd removes every trailing separator, so empty rightmost titles disappear;
                ' with "," a header "A,B,," is written as "A,B".
                If CheckBox_Filter_SaveRemovesRightNulls.Checked = True Then

                    l_temp_header = l_temp_header.TrimEnd(CChar(l_split_char))

                End If

                l_Header_File.Write(l_temp_header)
                l_Header_File.WriteLine()


                l_Header_File.Close()

                ' The header becomes the first line of Filter.txt, so data lines start after it.
                l_Target_File.Write(l_temp_header)
                l_Target_File.WriteLine()

            End If

            'Loop through every line of the source file and output to output file

            l_h = 0

            ' l_first_line is the end-of-file flag; the Do body always runs once, so an empty
            ' source just reads Nothing, skips it and stops.
            l_first_line = False

            Do

                'Read in a line of data from the source file

                l_line_data = Trim(l_Save_File.ReadLine())

                ' Blank source lines produce no output line and do not advance l_h.
                If l_line_data <> "" Then

                    'Check if the source file line contains quotes, if so, change
                    'the delimiter character to one not in the field (a backtick).

                    If gv_check_quotes_import = True Then

                        CheckDoubleQuotes(l_line_data, l_filter_name)
                        l_C = l_line_data.Split(CChar("`"))

                    Else

                        l_C = l_line_data.Split(CChar(l_filter_name))

                    End If

                    If l_C.Count > 0 Then

                        l_temp_save = ""
                        l_CC = 0

                        For m = 0 To l_cols_to_write

                            l_C_col(m) = ""
                            ' A line with fewer fields than the grid gets "" for the missing
                            ' columns, then "N/A" if that option is set, and then quotes if
                            ' needed.
                            If m <= l_C.Count - 1 Then l_C_col(m) = Trim(l_C(m))
                            If l_C_col(m) = "" And CheckBox_Blanks_NA.Checked = True Then l_C_col(m) = "N/A"

                            If CheckBox_Quotes.Checked Then

                                l_C_col(m) = Chr(34) + l_C_col(m) + Chr(34)

                            End If

                        Next

                        ' The same separator rule as the header: l_CC counts values written and a
                        ' separator follows only while it is below l_C_count.
                        l_CC = 0

                        'Add items in l_C_col to l_new_line in the order described in the l_ColumnOrder list

                        For j = 0 To l_cols_to_write

                            If DataGridView_Results.Rows.Item(0).Cells(l_ColumnOrder(j)).Value = True Then

                                l_new_line.Append(l_C_col(l_ColumnOrder(j)))
                                If l_split_char <> "" AndAlso l_CC < l_C_count Then l_new_line.Append(l_split_char)
                                l_CC = l_CC + 1

                            End If

                        Next

                        l_temp_save = l_new_line.ToString

                        l_new_line.Length = 0

                        ' A data line that rebuilds to exactly the header text is skipped, which
                        ' drops the source's own title row; with no header, any line that builds
                        ' to "" is skipped too.
                        If l_temp_save <> l_Col_Headers Then

                            ' The line break is written before every line except the first, so
                            ' Filter.txt does not end with a trailing newline.
                            If l_h > 0 Then l_Target_File.WriteLine()

                            If CheckBox_Filter_SaveRemovesRightNulls.Checked = True Then

                                l_temp_save = l_temp_save.TrimEnd(CChar(l_split_char))

                            End If

                            l_Target_File.Write(l_temp_save)

                            If CheckBox_Filter_Add_Column.Checked = True Then

                                ' Adds one trailing separator to each data row so the new column
                                ' exists but is empty.
                                l_Target_File.Write(l_split_char)

                            End If

                            l_h = l_h + 1

                        End If

                    End If

                End If


                ' EndOfStream is checked after the read, so the loop ends once the last line has
                ' been handled.
                If l_Save_File.EndOfStream Then l_first_line = True

            Loop Until l_first_line = True

            l_Target_File.Close()
            l_Target_File.Dispose()

            l_Save_File.Close()
            l_Save_File.Dispose()

        Else

            If gv_macro_play = False Then MsgBox("Unable to find file " & ComboBox_File_Name.Text, MsgBoxStyle.Exclamation)
            ' Nothing was written, so the chosen file is left as it is.
            l_next_save_file = ""

        End If

        ' Restores the user's file texts; the header combo may already have been redirected to
        ' FileHeader.txt above.
        ComboBox_File_Name.Text = l_check_last_file
        ComboBox_Header_File.Text = l_Check_Last_Col_Header

        ' Copies Filter.txt onto the chosen file and makes it the current file; an empty name from
        ' the missing-source case makes it do nothing.
        UseNewFile(l_next_save_file)

        If ComboBox_Header_File.Text = "" Then ComboBox_Header_File.Text = ComboBox_File_Name.Text

        ' The header is now the first line of the new file, so the header line setting is reset to
        ' 0; the grid is only refreshed directly in the other case.
        If l_Col_Headers <> "" And NumericUpDown_Header_Line.Value > 0 Then

            NumericUpDown_Header_Line.Value = 0

        Else

            Refresh_Listbox_Grid()

        End If

        l_new_line = Nothing

        CheckBox_Filter_Add_Column.Checked = False

        WorkingOff()

    End Sub

    ''' <summary>
    ''' v_save_file is untyped, so it is passed as Object and reassigned with the resolved name.
    ''' </summary>
    Private Sub CheckForOldFile(ByVal v_save_file)

        v_save_file = ReturnCorrectFileName(v_save_file)

        If File.Exists(v_save_file) Then

            Try
                ' Any failure in setting the time or deleting is logged and not rethrown, so
                ' callers carry on even if the old file is still there.
                File.SetCreationTime(v_save_file, Date.Now)
                File.Delete(v_save_file)
                DoEvents()

            Catch ex As Exception

                ErrorLog("CheckForOldFile", ex.Message)

            End Try

        End If

        ' The collection and message pumping run on every call, including when no file existed.
        GC.Collect()

        DoEvents()


    End Sub

    ''' <summary>
    ''' Replaces the target with a copy of Filter.txt and, on success, shows the target's unresolved
    ''' name in ComboBox_File_Name.
    ''' </summary>
    Private Sub UseNewFile(ByVal v_FileToSave)

        Dim l_FileToSave As String

        l_FileToSave = ReturnCorrectFileName(v_FileToSave)

        If l_FileToSave <> "" Then

            Try

                If File.Exists(l_FileToSave) Then

                    File.Delete(l_FileToSave)

                End If

                If File.Exists("C:\FileFilter\" & gv_folder & "\Filter.txt") Then

                    File.Copy("C:\FileFilter\" & gv_folder & "\Filter.txt", l_FileToSave, True)

                End If

                ' If Filter.txt was absent nothing was copied, File.SetLastWriteTime then throws
                ' FileNotFoundException, and the catch leaves the combo unchanged.
                File.SetLastWriteTime(l_FileToSave, DateTime.Now)
                File.SetCreationTime(l_FileToSave, DateTime.Now)

                ' The unresolved form is stored so the combo keeps any %FF% placeholder; it is
                ' resolved again when read.
                ComboBox_File_Name.Text = v_FileToSave

            Catch ex As Exception

                ErrorLog("UseNewFile", ex.Message)

            End Try

        End If

    End Sub

    Private Sub Button_Filter_Column_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Filter_Column.Click

        ' Unlicensed customer builds stop here before anything is recorded or filtered.
        If gv_CustomerVersion = True And gv_ProVersion = False Then

            LimitReached("The filtering facility is not available in the unlicensed version.", "Facility not activated")
            Return

        End If

        If gv_macro_record = True Then

            Macro_Output_Button("Filter_Column_Click")

        End If

        Filter_Column_Click()

    End Sub

    ''' <summary>
    ''' Two modes: without duplicate removal, each line is built from the ticked columns and kept or
    ''' dropped by Filter_Options; with duplicate removal, a first pass collects keys and a second
    ''' pass rewrites the source without repeats.
    ''' </summary>
    Private Sub Filter_Column_Click()

        'Filter records on filter code entered

        Dim l_data_string As String                      'line of data from file
        Dim l_Source_File As StreamReader
        Dim l_Target_File As StreamWriter
        Dim l_line_count As Short                     'last column number on the line
        Dim l_C_count As Short                        'count of ticked columns
        Dim l_CC As Short                             'lines read since the last pause
        Dim l_row_number As Integer
        Dim l_Cont_Match_Cnt As Integer
        Dim l_C() As String
        Dim l_Filter_Col As Integer                   'Column to check
        Dim l_result_col As String
        Dim l_Filter_Str As String
        Dim l_New_Line, l_C1, l_Value_Match As String
        Dim l_First_Line As Boolean
        Dim l_filter_name As String                   'Character used as delimiter in file
        Dim l_loop_control_2 As Short
        Dim l_Updated As Boolean

        Dim l_find_duplicates As String
        Dim l_record_number As Integer
        Dim l_filter_check As String
        Dim k As Integer = 0 'count of lines

        WorkingOn()

        l_Cont_Match_Cnt = 0
        l_filter_name = ""
        l_C1 = ""
        l_result_col = ""
        l_Filter_Str = ""

        l_record_number = 0

        ListBox_Grid.Items.Clear()

        Label_Line_Number.Text = 0

        Label_Matches_Count_Filter.Text = 0

        Dim l_columns_ticked As Boolean = True
        Dim l_dups_list As ArrayList = New ArrayList()
        Dim l_file_name As String = ""
        Dim l_check_dups_quotes As String = ""
        Dim l_del_old_file_from_dups As Boolean = True

        ' These are deleted up front because the writers below use File.OpenWrite, which does not
        ' truncate an existing file.
        CheckForOldFile("C:\FileFilter\" & gv_folder & "\Duplicates.txt")
        CheckForOldFile("C:\FileFilter\" & gv_folder & "\Filter.txt")

        ' ListToCount.txt is only cleared when counting is requested; CountData at the end reads
        ' it.
        If CheckBox_CountData.Checked = True Then CheckForOldFile("C:\FileFilter\" & gv_folder & "\ListToCount.txt")

        'If the source file exists..

        If File.Exists(ReturnCorrectFileName(ComboBox_File_Name.Text)) Then

            ' The original file and header names are kept so the no-duplicates case can put them
            ' back.
            l_file_name = ComboBox_File_Name.Text
            l_check_dups_quotes = ComboBox_Header_File.Text

            Label_FilterColTotalValue.Text = 0

            'Open source file
            l_Source_File = New StreamReader(File.OpenRead(ReturnCorrectFileName(ComboBox_File_Name.Text)))

            'Open output file
            l_Target_File = New StreamWriter(File.OpenWrite("C:\FileFilter\" & gv_folder & "\Filter.txt"))

            'Gets the character used to split the data - word, comma, tab.
            'Stores in global variable gv_split_char_import
            'Stores actual word or symbol in l_filter_name
            GetSplitChar(l_filter_name)

            l_row_number = 0

            ' l_CC counts lines since the last DoEvents; every 2000 lines the message queue is
            ' pumped so the form keeps repainting during long files.
            l_CC = 0

            Label_Matches_Count_Filter.Text = 0

            'Count the ticked columns in the dataview box

            l_First_Line = False

            ' Unlike Save_Click this count starts at 0, so l_C_count is the number of ticked
            ' columns and l_loop_control_2 < l_C_count stops the separator after the last one.
            For l_Filter_Col = 0 To DataGridView_Results.ColumnCount - 1

                If DataGridView_Results.Rows.Item(0).Cells(l_Filter_Col).Value = True Then

                    l_C_count = l_C_count + 1

                End If

            Next

            Do  'Next line - if already at the end of file, stop loop

                'Read a line of data from the file

                l_data_string = Trim(l_Source_File.ReadLine())

                ' The input delimiter is reloaded on every line before CheckDoubleQuotes is given
                ' it.
                l_filter_check = gv_split_char_import

                'Count the file record

                l_row_number = l_row_number + 1
                Label_Line_Number.Text = l_row_number
                l_CC = l_CC + 1

                If l_CC = 2000 Then

                    l_CC = 0
                    DoEvents()

                End If

                If l_data_string <> "" Then

                    'Check if text has double quote marks, if so, substitute
                    'the delimiter character

                    If gv_check_quotes_import = True Then

                        CheckDoubleQuotes(l_data_string, l_filter_check)

                        l_C = l_data_string.Split(CChar("`"))

                    Else

                        l_C = l_data_string.Split(CChar(l_filter_check))

                    End If

                    If l_C.Count > 0 Then

                        l_New_Line = ""

                        l_loop_control_2 = 0
                        l_Updated = False
                        ' A line dropped by the filter must not drop the next one as well.
                        l_columns_ticked = True
                        l_line_count = l_C.Count - 1

                        ' The three text boxes hold field indexes; when a line has that field, it
                        ' is picked up as the change-to text, the result column and the filter
                        ' string, which Filter_Options uses. A line too short leaves the value
                        ' cleared at the end of the previous line.
                        If TextBox_Column3.Text <> "" Then

                            If (CDbl(TextBox_Column3.Text) <= l_line_count) Then

                                TextBox_Change_To.Text = l_C(CInt(TextBox_Column3.Text))

                            End If

                        End If

                        If TextBox_Column1.Text <> "" Then

                            If (CDbl(TextBox_Column1.Text) <= l_line_count) Then

                                l_result_col = l_C(CInt(TextBox_Column1.Text))

                            End If

                        End If

                        If TextBox_Column2.Text <> "" Then

                            If (CDbl(TextBox_Column2.Text) <= l_line_count) Then

                                l_Filter_Str = l_C(CInt(TextBox_Column2.Text))

                            End If

                        End If

                        'Loop for columns to filter on

                        For l_Filter_Col = 0 To DataGridView_Results.ColumnCount - 1

                            l_Value_Match = ""
                            l_C1 = " "

                            ' A line shorter than the grid yields " " here, which the N/A option
                            ' also treats as blank.
                            If l_Filter_Col < l_C.Count Then l_C1 = l_C(l_Filter_Col)
                            If (l_C1 = "" Or l_C1 = " ") And CheckBox_Blanks_NA.Checked = True Then l_C1 = "N/A"

                            'Check if results window includes this column

                            If DataGridView_Results.Rows.Item(0).Cells(l_Filter_Col).Value = True Then


                                l_columns_ticked = True

                                ' Values are only added to the output line when a column to work
                                ' on is set; at -1 every line builds to "" and none is written.
                                If NumericUpDown_Column_To_Work_On.Value > -1 Then

                                    'User only wants to filter one column

                                    If l_Filter_Col = NumericUpDown_Column_To_Work_On.Value Then

                                        If CheckBox_Remove_Duplicates.Checked = True Then

                                            ' The key is value, "¬", then the row number padded to
                                            ' 7 digits, so "Smith" on row 42 becomes
                                            ' "Smith¬0000042" and sorting groups equal values with
                                            ' rows ascending. Exit For ends the line, which is not
                                            ' written in this mode.
                                            l_dups_list.Add(l_C1 & "¬" & l_row_number.ToString.PadLeft(7, "0"))
                                            Exit For

                                        Else

                                            ' Filter_Options is the only call that can clear
                                            ' l_columns_ticked, which drops this line at the check
                                            ' below.
                                            Filter_Options(l_C1, l_result_col, l_Filter_Str, l_data_string, l_columns_ticked)

                                        End If

                                    End If

                                    ' Every ticked column is appended, not only the one being
                                    ' filtered, so a kept line carries all ticked columns.
                                    l_Value_Match = l_C1
                                    l_loop_control_2 = l_loop_control_2 + 1

                                    If CheckBox_Quotes.Checked = True Then

                                        l_Value_Match = Chr(34) + l_Value_Match + Chr(34)

                                    End If

                                    If l_filter_name <> "" And l_loop_control_2 < l_C_count Then

                                        l_Value_Match = l_Value_Match + l_filter_name

                                    End If

                                End If

                            End If

                            l_New_Line = l_New_Line + l_Value_Match

                            ' Clearing l_New_Line drops the partly built line, including columns
                            ' already added before the filtered one.
                            If l_columns_ticked = False Then

                                l_New_Line = ""
                                Exit For

                            End If

                        Next

                        ' The per-line field values are reset only in this mode, so they never
                        ' leak into the next line.
                        If CheckBox_Remove_Duplicates.Checked = False Then

                            l_result_col = ""
                            l_Filter_Str = ""

                            If TextBox_Column3.Text <> "" Then TextBox_Change_To.Text = ""

                            If l_New_Line <> "" Then

                                l_Target_File.Write(l_New_Line & vbCrLf)
                                Label_Matches_Count_Filter.Text = CDbl(Label_Matches_Count_Filter.Text) + 1

                            End If


                        End If

                    End If

                End If

                'Check for end of file

                If l_Source_File.EndOfStream Then l_First_Line = True

            Loop Until l_First_Line = True

            'Close down both the source and destination files
            l_Target_File.Close()
            l_Source_File.Close()

            ' In filter mode the result is copied to FilterResults.txt and shown; duplicate mode
            ' does this after its second pass.
            If CheckBox_Remove_Duplicates.Checked = False Then

                CheckForOldFile("C:\FileFilter\" & gv_folder & "\FilterResults.txt")
                File.Copy("C:\FileFilter\" & gv_folder & "\Filter.txt", "C:\FileFilter\" & gv_folder & "\FilterResults.txt", True)
                ComboBox_File_Name.Text = "C:\FileFilter\%FF%\FilterResults.txt"
                Refresh_Listbox_Grid()

            End If

            Dim sorted_list As New ArrayList

            Dim l_record_dups_int As Integer = 0

            If CheckBox_Remove_Duplicates.Checked = True Then

                ' Receives the listing of repeated rows when List Duplicates is ticked; created
                ' even when it stays empty.
                Dim l_Target_File_Dups As StreamWriter = New StreamWriter("C:\FileFilter\" & gv_folder & "\Duplicates.txt")

                ' The "¬" added after sorting only pads the count; l_dups_last = Count - 2 is the
                ' last real key, and its next-neighbour value is set to "¬" directly.
                l_dups_list.Sort()
                l_dups_list.Add("¬")
                Dim ca() As String
                l_find_duplicates = ""
                Dim record_list As New ArrayList
                Dim l_first_rec_list As New ArrayList
                Dim l_found As Boolean = False
                Dim l_next_line As New ArrayList
                Dim l_next_line_temp(2) As String
                Dim l_final_line(2) As String
                ' "¬" splits the keys, so no key's value equals it, not even a blank one.
                Dim l_previous_field As String = "¬"
                Dim l_dups As Integer
                Dim l_dups_last As Integer
                Dim ca_dups() As String

                l_dups_last = l_dups_list.Count - 2

                For l_dups = 0 To l_dups_last

                    ' ca(0) is the field value and ca(1) the padded row number.
                    ca = Split(l_dups_list.Item(l_dups), "¬")

                    If l_dups < l_dups_last Then

                        l_next_line_temp = Split(l_dups_list.Item(l_dups + 1), "¬")

                    Else

                        l_next_line_temp(0) = "¬"

                    End If

                    If l_dups > 0 Then

                        l_final_line = Split(l_dups_list.Item(l_dups - 1), "¬")

                    Else

                        l_final_line(0) = "¬"

                    End If

                    ' Each key is compared with its neighbours: equal to the next means it starts
                    ' or continues a group, equal only to the previous means it ends one, and
                    ' neither means the value is unique.
                    If ca(0) = l_next_line_temp(0) Then

                        record_list.Add(ca(1))
                        l_next_line.Add(l_dups_list.Item(l_dups))
                        If l_previous_field <> ca(0) Then

                            l_first_rec_list.Add(ca(1))
                            l_previous_field = ca(0)
                            l_found = True

                        End If

                    ElseIf ca(0) = l_final_line(0) Then

                        ' Last member of a group: marked as a duplicate row but never as the one
                        ' to keep.
                        record_list.Add(ca(1))
                        l_next_line.Add(l_dups_list.Item(l_dups))

                    Else

                        ' A unique value is not added to any list, so its row passes through the
                        ' second pass unchanged.
                        l_found = False

                    End If

                    l_previous_field = ca(0)

                Next

                ' The source is read again from its start; ComboBox_File_Name was not changed in
                ' this mode, so this is the same file as the first pass.
                CheckForOldFile("C:\FileFilter\" & gv_folder & "\Filter.txt")
                l_Source_File = New StreamReader(File.OpenRead(ReturnCorrectFileName(ComboBox_File_Name.Text)))
                l_Target_File = New StreamWriter(File.OpenWrite("C:\FileFilter\" & gv_folder & "\Filter.txt"))

                l_row_number = 0

                ' Tracing values A, B, A on rows 1 to 3: sorted keys give record_list 0000001 and
                ' 0000003 and first list 0000001, so rows 1 and 2 are written and row 3 is
                ' dropped.
                If record_list.Count > 0 Then

                    Do

                        l_data_string = l_Source_File.ReadLine()
                        l_row_number = l_row_number + 1
                        Label_Matches_Count_Filter.Text = l_row_number

                        DoEvents()
                        ' Rows are numbered the same way as in the first pass, blank lines
                        ' included, so the padded number matches the keys.
                        l_find_duplicates = l_row_number.ToString.PadLeft(7, "0")
                        If record_list.Contains(l_find_duplicates) Then

                            If CheckBox_List_Duplicates.Checked Then

                                ' The raw line is appended to its key as a third "¬" part so the
                                ' listing below can show it.
                                For l_dups = 0 To l_next_line.Count - 1

                                    ca_dups = Split(l_next_line.Item(l_dups), "¬")

                                    If ca_dups(1) = l_find_duplicates Then

                                        l_next_line.Item(l_dups) = l_next_line.Item(l_dups) & "¬" & l_data_string
                                        Exit For

                                    End If

                                Next

                            End If

                            ' Only the first row of each repeated value is kept; because row
                            ' numbers sort ascending within a value, that is the earliest
                            ' occurrence.
                            If l_first_rec_list.Contains(l_find_duplicates) Then

                                l_Target_File.WriteLine(l_data_string)
                                l_record_dups_int = l_record_dups_int + 1

                            End If

                        Else

                            l_Target_File.WriteLine(l_data_string)
                            l_record_dups_int = l_record_dups_int + 1

                        End If

                    Loop Until l_Source_File.EndOfStream

                    ' Sorting the keys groups the listed lines by value and then by row.
                    l_next_line.Sort()

                    Dim l_temp_line_nrs As String

                    If CheckBox_List_Duplicates.Checked Then

                        l_temp_line_nrs = ""

                        For l_dups = 0 To l_next_line.Count - 1

                            ca_dups = Split(l_next_line.Item(l_dups), "¬")

                            ' l_temp_line_nrs is set only when line numbers are wanted, so
                            ' otherwise every entry has no prefix.
                            If CheckBox_IncludeLineNumbers.Checked = True Then

                                l_temp_line_nrs = "<" & ca_dups(1).PadLeft(7, "0") & "> "

                            End If

                            sorted_list.Add(l_temp_line_nrs & ca_dups(2))

                        Next

                        For l_dups = 0 To sorted_list.Count - 1

                            l_Target_File_Dups.WriteLine(sorted_list.Item(l_dups))


                        Next

                    End If

                Else

                    ' No repeats means nothing was written to Filter.txt, so the old results file
                    ' is kept and the original file and header names are restored.
                    If gv_macro_play = False Then MsgBox("No duplicates were found", MsgBoxStyle.OkOnly, "Duplicate check finished")
                    l_del_old_file_from_dups = False

                    ComboBox_File_Name.Text = l_file_name
                    ComboBox_Header_File.Text = l_check_dups_quotes
                    Refresh_Listbox_Grid()

                End If

                l_Target_File.Close()
                l_Target_File.Dispose()

                l_Source_File.Close()
                l_Source_File.Dispose()

                l_Target_File_Dups.Close()
                l_Target_File_Dups.Dispose()

                If l_del_old_file_from_dups Then

                    CheckForOldFile("C:\FileFilter\" & gv_folder & "\FilterResults.txt")
                    File.Copy("C:\FileFilter\" & gv_folder & "\Filter.txt", "C:\FileFilter\" & gv_folder & "\FilterResults.txt", True)
                    ComboBox_File_Name.Text = "C:\FileFilter\%FF%\FilterResults.txt"
                    Refresh_Listbox_Grid()

                End If

                If CheckBox_List_Duplicates.Checked Then

                    Show_File_Contents("C:\FileFilter\%FF%\Duplicates.txt")
                    Label_Matches_Count.Text = sorted_list.Count.ToString

                End If

                ' After the second pass these show rows read and rows kept, replacing the progress
                ' count shown in the loop.
                If CheckBox_Remove_Duplicates.Checked = True Then

                    Label_Line_Number.Text = l_row_number.ToString
                    Label_Matches_Count_Filter.Text = l_record_dups_int.ToString

                End If

            End If

        End If

        ' Runs whether or not the source file was found, then switches to the first tab.
        If CheckBox_CountData.Checked = True Then

            CountData("C:\FileFilter\" & gv_folder & "\ListToCount.txt")
            TabControl1.SelectedIndex = 0

        End If

        WorkingOff()

    End Sub

End Class
