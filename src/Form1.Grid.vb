' Loads a delimited text file into a fixed-width preview list box and a one-row grid of check
' boxes with one column per data column. Refresh_Listbox_Grid is the entry point: it may first
' rewrite the source into pipe-separated text through MultiSpaceCheck or PreSpace, then calls
' ImportData. ImportData reads the optional header file and then the data file twice, once to
' learn the column count and widths and once to pad each field to those widths. GetSplitChar picks
' the delimiter from the check boxes, and CheckDoubleQuotes turns quoted fields into
' backtick-separated text before splitting. Dequote_Click writes an unquoted copy through
' ReplaceQuotes and reloads the grid from it, with gv_split_char_import and gv_check_quotes_import
' carrying the last import's delimiter and quote setting between these methods.
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Refresh_Listbox_Grid()
        ' When filters change or the header file or updated from xls or xml or is sorted,
        ' this procedure is called in order to check the header/first line and that all lines are of
        ' equal number of columns. The listbox is then reloaded to make them display aligned.

        Dim v_file_name As String
        Dim v_header_file As String

        AddDropDownItem(ComboBox_File_Name)
        AddDropDownItem(ComboBox_Header_File)

        ' The raw name is kept so it can be put back after the import, while the box holds the
        ' corrected name that the rewrite steps and ImportData read.
        v_file_name = ComboBox_File_Name.Text
        ComboBox_File_Name.Text = CStr(ReturnCorrectFileName(v_file_name))

        v_header_file = ComboBox_Header_File.Text
        ComboBox_Header_File.Text = CStr(ReturnCorrectFileName(v_header_file))

        ' MultiSpaceCheck may point the box at a rewritten file, so the name is read again so that
        ' the restore below keeps the rewritten file rather than the original.
        If CheckBox_Multi_Space.Checked = True Then
            MultiSpaceCheck()
            v_file_name = ComboBox_File_Name.Text
        End If

        If CheckBox_Pre_Spaced.Checked = True Then
            PreSpace()
            v_file_name = ComboBox_File_Name.Text
        End If

        ImportData()

        ' ImportData replaces the box text with the result of CheckFileDate, so both boxes are set
        ' back to the names captured above.
        ComboBox_File_Name.Text = v_file_name
        ComboBox_Header_File.Text = v_header_file

        ' ImportData adds a heading line whenever the data file exists, so the list is empty only
        ' when the file was missing or the import failed before that point.
        If ListBox_Grid.Items.Count > 0 Then
            CheckBox_Filter_Add_Column.Visible = True
        Else
            CheckBox_Filter_Add_Column.Visible = False
        End If
    End Sub

    Private Sub MultiSpaceCheck()
        ' This procedure/function is designed to remove the extra spaces within a records.
        ' I have seen where a hyphen needs to be added to the end of the 'space delimited
        ' file to ensure scanning machines do not read the last line as 16 spaces, so it
        ' has a unique delimited between the 16 spaces and the first field. This function 
        ' will leave behind only a single space at these points.
        Dim readStream As StreamReader
        Dim writeStream As StreamWriter
        Dim v_filename_result As String
        Dim v_char As Char
        Dim v_space_count As Int16
        Dim v_read_line As String

        v_filename_result = "C:\FileFilter\" & gv_folder & "\FilterResults.txt"
        CheckForOldFile("C:\FileFilter\" & gv_folder & "\Filter.txt")

        If File.Exists(ComboBox_File_Name.Text) Then
            ' remove all characters from file
            writeStream = New StreamWriter("C:\FileFilter\" & gv_folder & "\Filter.txt")
            readStream = New StreamReader(ComboBox_File_Name.Text)

            ' The end test runs after each read, so an empty source still yields one blank output
            ' line.
            Do
                Dim l_stringbuilder As New StringBuilder
                v_read_line = Trim(readStream.ReadLine())
                v_read_line = v_read_line.Replace(vbTab, "")
                v_space_count = 0
                ' A run of spaces collapses to one space when it was a single space and to a pipe
                ' when it was longer. For example, "a  b c" becomes "a|b c". Leading and trailing
                ' spaces are already gone through Trim, so no pipe appears at either end.
                For v_countchar As Integer = 1 To Len(v_read_line)
                    v_char = Mid$(v_read_line, v_countchar, 1)
                    ' Characters with code 20 are neither kept nor counted as spaces, so they
                    ' never split a field.
                    If v_char <> " " And v_char <> vbTab And Asc(v_char) <> 20 Then
                        If v_space_count = 1 Then
                            l_stringbuilder.Append(" ")
                        End If
                        If v_space_count > 1 Then
                            l_stringbuilder.Append("|")
                        End If
                        l_stringbuilder.Append(v_char)
                        v_space_count = 0
                    End If
                    If v_char = " " Then v_space_count = v_space_count + 1
                    If v_char = vbTab Then v_space_count = v_space_count + 2
                Next v_countchar
                ' Each input line gives exactly one output line, which is empty when the input
                ' line was blank.
                writeStream.Write(l_stringbuilder.ToString)
                writeStream.WriteLine()
                l_stringbuilder = Nothing
            Loop Until readStream.EndOfStream = True

            writeStream.Close()
            readStream.Close()
        End If

        ' The pipe box is ticked so the next GetSplitChar returns "|", unless the tab, space or
        ' HTML box is also ticked, since those are tested after the pipe box.
        UseNewFile(v_filename_result)
        CheckBox_Pipe.Checked = True
    End Sub

    Private Sub PreSpace()
        ' This procedure/function is designed to remove the preset spaces within a records.
        Dim readStream As StreamReader
        Dim writeStream As StreamWriter
        Dim v_read_length As Short
        Dim v_length(200) As Integer
        Dim v_filename_result As String
        Dim v_output_from_split() As String
        Dim v_read_line As String
        Dim v_count_split As Short
        Dim v_length_of_line As Short
        Dim v_count_filterchar As Integer

        v_filename_result = "C:\FileFilter\" & gv_folder & "\FilterResults.txt"
        CheckForOldFile("C:\FileFilter\" & gv_folder & "\Filter.txt")

        If File.Exists(ComboBox_File_Name.Text) Then
            ' remove all characters from file
            writeStream = New StreamWriter("C:\FileFilter\" & gv_folder & "\Filter.txt")
            readStream = New StreamReader(ComboBox_File_Name.Text)

            ' The first line is a template whose backslash-separated pieces set the field widths.
            ' It is not copied to the output.
            v_read_line = readStream.ReadLine
            ' An empty file gives Nothing here; it is taken as an empty template, so it produces
            ' one blank output line as in MultiSpaceCheck.
            If v_read_line Is Nothing Then v_read_line = ""
            v_read_line = v_read_line.Replace(vbTab, "")
            v_output_from_split = v_read_line.Split("\")
            If v_output_from_split.Count > 0 Then
                For v_count_split = 0 To v_output_from_split.Count - 1
                    ' Each width is the piece length plus one for its backslash. For example, the
                    ' template "ab\cde\f" gives widths 3, 4 and 2, so the data line "12X345Y67" is
                    ' cut at positions 1, 4 and 8 into "12X|345Y|67".
                    v_length(v_count_split) = Len(v_output_from_split(v_count_split)) + 1
                Next v_count_split

                Do
                    Dim l_stringbuilder As New StringBuilder
                    v_read_line = readStream.ReadLine
                    v_length_of_line = 1
                    For v_count_filterchar = 0 To v_output_from_split.Count - 1
                        v_read_length = v_length(v_count_filterchar)
                        ' Mid returns an empty string past the end of a short line, so such lines
                        ' still get every separator, with empty fields.
                        l_stringbuilder = l_stringbuilder.Append(Mid(v_read_line, v_length_of_line, v_read_length))
                        If v_count_filterchar < v_output_from_split.Count - 1 Then
                            l_stringbuilder.Append("|")
                        End If
                        v_length_of_line = v_length_of_line + v_read_length
                    Next v_count_filterchar
                    writeStream.Write(l_stringbuilder.ToString)
                    writeStream.WriteLine()
                    l_stringbuilder = Nothing
                Loop Until readStream.EndOfStream = True
            End If

            writeStream.Close()
            readStream.Close()
        End If

        UseNewFile(v_filename_result)
        CheckBox_Pipe.Checked = True
    End Sub

    Private Sub Button_Dequote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Dequote.Click
        ' While macro recording is on, the click is passed to Macro_Output_Button under the name
        ' "Dequote_Click" before the work runs.
        If gv_macro_record Then Macro_Output_Button("Dequote_Click")
        Dequote_Click()
    End Sub
    Private Sub Dequote_Click()
        WorkingOn()
        Dim readStream As StreamReader
        Dim writeStream As StreamWriter
        Dim v_file_in As String
        Dim v_read_length As Short
        Dim v_read_line, v_file_out As String
        Dim v_split_char_new, v_new_char As String
        Dim v_first_time As Boolean
        Dim v_split_char_old As String = ""

        v_split_char_new = ""
        v_file_in = ""
        v_first_time = False
        v_new_char = ""

        v_file_out = CStr(ReturnCorrectFileName("C:\FileFilter\%FF%\FilterResults.txt"))
        v_file_in = CStr(ReturnCorrectFileName(ComboBox_File_Name.Text))

        ' The source must exist and must not be the output file itself, because File.Create would
        ' empty the file being read.
        If File.Exists((v_file_in)) And Not (v_file_out = v_file_in) Then
            readStream = New StreamReader(File.OpenRead(v_file_in))

            Try
                writeStream = New StreamWriter(File.Create(v_file_out))

                ' The old delimiter is the one recorded by the last ImportData, while the new one
                ' comes from the check boxes now. Because v_new_char stays empty, quotes next to
                ' delimiters are simply dropped.
                v_split_char_old = gv_split_char_import
                Call GetSplitChar(v_split_char_new)

                Do
                    v_read_line = Trim(readStream.ReadLine)
                    v_read_length = Len(v_read_line)
                    ' Lines that are blank after trimming are skipped, so the copy has no empty
                    ' lines.
                    If v_read_length > 0 Then
                        v_read_line = CStr(ReplaceQuotes(v_read_line, v_split_char_old, v_split_char_new, v_new_char))
                        writeStream.WriteLine(v_read_line)
                    End If
                Loop Until readStream.EndOfStream = True
                writeStream.Close()
                ' Only cleared when the whole copy finishes; on a failure the Catch shows it, the
                ' box stays as it was and the grid is reloaded from the source file.
                CheckBox_Quotes.Checked = False
            Catch ex As Exception
                ' If File.Create itself failed, the writer was never assigned and is left alone.
                If writeStream IsNot Nothing Then writeStream.Close()
                ErrorLog("Dequote_Click", ex.Message)
                MessageBox.Show(ex.Message, "Unable to De-quote", MessageBoxButtons.OK, MessageBoxIcon.Error)
                v_file_out = ComboBox_File_Name.Text
            End Try
            readStream.Close()

            ' The grid is reloaded from the dequoted copy, or from the source after a failure.
            ComboBox_File_Name.Text = v_file_out
            Refresh_Listbox_Grid()
        Else
            MessageBox.Show("Please 'Save to file' first and then click the 'De-quote' button", "Unable to De-quote", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        WorkingOff()
    End Sub
    ''' <summary>
    ''' Quotes are removed only where they touch a delimiter or a line end. For example, with old
    ''' ",", new "|" and an empty new char, "a","b" becomes "a"|b" after the first replace, then
    ''' "a|b" after the second, and a|b after stripping the outer quotes. Quotes inside a field stay
    ''' in place.
    ''' </summary>
    Private Function ReplaceQuotes(ByVal v_text, ByVal v_split_char, ByVal v_new_split_char, ByVal v_new_char)
        Dim v_beginning_string, v_old_beginning_string As String
        Dim v_quote As String
        Dim v_quote_end As String = ""

        v_quote = Chr(34)
        v_beginning_string = v_split_char & Chr(34)

        v_old_beginning_string = Chr(34) & v_new_split_char
        ' Replace all instances of "*text.."|"more text.." with searchchar
        v_quote_end = Replace(v_text, v_beginning_string, v_new_split_char & v_new_char)
        ' This pass uses the new delimiter because the first replace may already have put a new
        ' delimiter right after a closing quote.
        v_quote_end = Replace(v_quote_end, v_old_beginning_string, v_new_char & v_new_split_char)
        v_quote_end = Replace(v_quote_end, Chr(34) & v_split_char, v_new_char & v_new_split_char)

        If Strings.Left(v_quote_end, 1) = v_quote Then
            v_quote_end = v_new_char & Strings.Right(v_quote_end, Len(v_quote_end) - 1)
        End If

        If Strings.Right(v_quote_end, 1) = v_quote Then
            v_quote_end = Strings.Left(v_quote_end, Len(v_quote_end) - 1) & v_new_char
        End If

        ReplaceQuotes = v_quote_end
    End Function
    ''' <summary>
    ''' Both arguments are ByRef. When text is passed, it is saved to ConvertToXML.txt, the file
    ''' name is redirected there, and the formatted result is loaded back into the text after
    ''' pretty-printing.
    ''' </summary>
    Private Sub XMLFileCheck(ByRef v_FileName, ByRef v_txt)
        Dim v_check_file_name As String

        ' When the file is .xml then convert it to readable xml.
        v_check_file_name = UCase(v_FileName)
        ' The name is upper-cased first, so the extension check ignores case.
        If Path.GetExtension(v_check_file_name) = ".XML" Then
            If v_txt <> "" Then
                v_FileName = "C:\FileFilter\" & gv_folder & "\ConvertToXML.txt"
                Call Save_Text(v_txt, v_FileName)
            End If
            If PrettyRequired(v_FileName) = True Then
                If v_FileName.IndexOf("^") = -1 Then
                    ' Files whose GetFileSize is 150000000 or more go through PrettyXML2 instead
                    ' of PrettyXML. Each is followed by a repaint and a collection.
                    If GetFileSize(v_FileName) < 150000000 Then
                        PrettyXML(v_FileName)
                        Me.Refresh()
                        GC.Collect()
                    Else
                        PrettyXML2(v_FileName)
                        Me.Refresh()
                        GC.Collect()
                    End If
                    If v_txt <> "" Then
                        Call Load_Text(v_txt, v_FileName)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ImportData()
        WorkingOn()
        Dim readStream As StreamReader
        Dim v_dgview_column As DataGridViewColumn = New DataGridViewTextBoxColumn
        Dim v_column_name As String
        Dim v_counter As Integer
        Dim v_record_count As Integer = 0
        Dim v_column_count As Short
        Dim v_max_column As Short
        Dim v_filename_import As String
        Dim v_length_of_line As Integer
        Dim v_check_file As String
        Dim v_file_name As String
        Dim v_checked_header As Boolean
        Dim v_read_line, v_previous_line, v_total_line As String
        Dim v_split_char, v_stitched_line As String
        Dim v_headers() As String
        Dim v_position As UInt16
        Dim v_pad_str As String
        Dim v_length_string() As Integer
        Dim v_count As Integer
        Dim v_state As Short
        Dim v_lines_to_display As Integer

        v_previous_line = ""
        v_length_of_line = 0
        ' One width slot for each column index from 0 to 1000. The slots are zeroed again below on
        ' every import.
        ReDim v_length_string(1000)
        v_pad_str = ""
        v_column_count = 0
        v_split_char = ""
        v_total_line = ""
        v_stitched_line = ""
        v_lines_to_display = NumericUpDown_LinesToDisplay.Value

        v_check_file = ReturnCorrectFileName(ComboBox_File_Name.Text)
        Try
            If System.IO.File.Exists(v_check_file) Then
                Label_Filter_Selected_Line_Number.Text = "0"
                v_file_name = ComboBox_File_Name.Text
                ComboBox_File_Name.Text = CheckFileDate(v_file_name)

                Button_View_File.Visible = True

                ' The removed names Column0 to ColumnN-1 are the names the column-building loop
                ' below gives, so old columns are cleared before new ones are added.
                If DataGridView_Results.Columns.Count > 0 Then
                    For v_counter = 0 To DataGridView_Results.Columns.Count - 1
                        DataGridView_Results.Columns.Remove("Column" & v_counter)
                    Next v_counter
                End If
                ListBox_Grid.Items.Clear()
                Call GetSplitChar(v_split_char)
                gv_split_char_import = v_split_char
                If CheckBox_Quotes.Checked = True Then
                    gv_check_quotes_import = True
                Else
                    gv_check_quotes_import = False
                End If

                For v_counter = 0 To 1000
                    v_length_string(v_counter) = 0
                Next v_counter

                ' State 1 reads only the chosen line of the header file, state 2 reads the data
                ' file, and state 3 ends the loop. Without a header file or a header line number,
                ' only the data file is read.
                If NumericUpDown_Header_Line.Value > 0 And Not ComboBox_Header_File.Text = "" Then
                    v_state = 1
                Else
                    v_state = 2
                End If
                If ComboBox_Header_File.Text = "" Then v_state = 2

                Do
                    If v_state = 1 Then
                        v_filename_import = ReturnCorrectFileName(ComboBox_Header_File.Text)
                    Else
                        v_filename_import = ReturnCorrectFileName(v_check_file)
                    End If
                    readStream = New StreamReader(File.OpenRead(v_filename_import))
                    v_counter = 0
                    v_checked_header = False
                    Do
                        v_read_line = Trim(readStream.ReadLine)
                        If CheckBox_HTML_Col_Break.Checked = True And Not v_read_line = "" Then
                            ' In HTML column-break mode, the delimiter character at the start of a
                            ' line is dropped so it does not make an empty first field.
                            If Strings.Left(v_read_line, 1) = Chr(4) Then
                                v_read_line = Strings.Right(v_read_line, Len(v_read_line) - 1)
                            End If
                        End If

                        ' Tabs are stripped unless tab is the delimiter.
                        If CheckBox_Tab.Checked = False Then v_read_line = v_read_line.Replace(vbTab, "")

                        If v_state = 1 Then
                            ' As in the second pass, the header line number counts every line
                            ' read, blank ones included, starting at 1.
                            v_counter = v_counter + 1
                            If v_counter = NumericUpDown_Header_Line.Value Then
                                v_checked_header = True
                            Else
                                v_read_line = ""
                            End If
                        End If

                        If v_read_line <> "" Then
                            ' In the data pass this counter counts only non-blank lines, so the
                            ' display limit below measures that many filled lines.
                            v_counter = v_counter + 1

                            If gv_check_quotes_import = True Then
                                Call CheckDoubleQuotes(v_read_line, v_split_char)
                                v_headers = v_read_line.Split("`")
                            Else
                                v_headers = v_read_line.Split(CChar(v_split_char))
                            End If

                            If v_headers.Count > 0 Then
                                ' The column count is the most fields found on any measured line.
                                If v_headers.Count > v_column_count Then
                                    v_column_count = v_headers.Count
                                End If

                                For v_position = 0 To v_headers.Count - 1
                                    ' Each column width is its longest field seen so far, capped
                                    ' at 60. For example, fields of length 3 and 70 in one column
                                    ' give a width of 60.
                                    If Len(v_headers(v_position)) > v_length_string(v_position) Then
                                        v_length_string(v_position) = Len(v_headers(v_position))
                                    End If
                                    If v_length_string(v_position) > 60 Then v_length_string(v_position) = 60
                                Next v_position

                            End If
                            If v_counter >= v_lines_to_display Then v_checked_header = True
                        End If

                        If readStream.EndOfStream = True Then
                            v_checked_header = True
                        End If
                        ' DoEvents lets the form keep repainting during long reads.
                        Call DoEvents()
                    Loop Until v_checked_header = True
                    readStream.Close()
                    v_state = v_state + 1
                Loop Until v_state = 3

                v_checked_header = False
                Call Listbox_Grid_Refresh()
                ' One check-box column is built per data column. The heading line uses "Column n",
                ' and each width is raised to at least the heading length, so a width of 3 becomes
                ' 8 for "Column 0". That floor keeps the truncation below from asking for a
                ' negative length.
                For v_count = 0 To v_column_count - 1
                    v_dgview_column = New DataGridViewCheckBoxColumn
                    v_dgview_column.DataPropertyName = "Column" & v_count
                    v_dgview_column.Name = "Column" & v_count
                    DataGridView_Results.Columns.Add(v_dgview_column)
                    ' Row 0 is a real row (the grid adds no new-row line), so its ticks are kept
                    ' as they are set; every column starts ticked.
                    If DataGridView_Results.Rows.Count = 0 Then DataGridView_Results.Rows.Add()
                    DataGridView_Results.Rows.Item(0).Cells(v_count).Value = True

                    v_column_name = "Column " & v_count
                    If v_length_string(v_count) < Len(v_column_name) Then
                        v_length_string(v_count) = Len(v_column_name)
                    End If

                    v_pad_str = v_pad_str & v_column_name.PadRight(v_length_string(v_count))
                    If v_count < v_column_count - 1 Then v_pad_str = v_pad_str & "|"
                Next v_count

                Call AddItemToList(v_pad_str)

                If NumericUpDown_Header_Line.Value > 0 And Not ComboBox_Header_File.Text = "" Then
                    v_state = 1
                Else
                    v_state = 2
                End If
                If ComboBox_Header_File.Text = "" Then v_state = 2

                Do
                    If v_state = 1 Then
                        ' This pass follows the same states as the first one, but here it lays out
                        ' each line to the widths found in the first pass.
                        v_filename_import = ComboBox_Header_File.Text
                    Else
                        v_filename_import = v_check_file
                    End If
                    readStream = New StreamReader(File.OpenRead(v_filename_import))

                    v_counter = 0
                    v_checked_header = False
                    Do
                        v_read_line = Trim(readStream.ReadLine)
                        If CheckBox_HTML_Col_Break.Checked = True And Not v_read_line = "" Then
                            If Strings.Left(v_read_line, 1) = Chr(4) Then
                                v_read_line = Strings.Right(v_read_line, Len(v_read_line) - 1)
                            End If
                        End If

                        If CheckBox_Tab.Checked = False Then v_read_line = v_read_line.Replace(vbTab, "")
                        ' Unlike the first pass, every line read is counted here, blank ones
                        ' included, so the display limit may stop this pass earlier than the
                        ' first.
                        v_counter = v_counter + 1
                        If v_state = 1 Then
                            If v_counter = NumericUpDown_Header_Line.Value Then
                                v_checked_header = True
                                v_previous_line = v_read_line
                            Else
                                v_read_line = ""
                            End If
                        Else
                            ' The first data line that equals the header line is skipped, so a
                            ' header file holding the data file's own header is not shown twice.
                            ' Clearing the stored line means only that first match is skipped.
                            If v_read_line = v_previous_line Then
                                v_read_line = ""
                                v_previous_line = ""
                            End If
                        End If

                        If v_read_line <> "" Then
                            If gv_check_quotes_import = True Then
                                Call CheckDoubleQuotes(v_read_line, v_split_char)
                                v_headers = v_read_line.Split("`")
                            Else
                                v_headers = v_read_line.Split(CChar(v_split_char))
                            End If

                            If v_headers.Count > 0 Then
                                v_pad_str = ""
                                v_max_column = v_headers.Count - 1

                                ' The loop runs over the grid columns rather than the line's
                                ' fields, so short lines are padded with blanks or "N/A", and
                                ' fields beyond the column count are dropped.
                                For v_count = 0 To DataGridView_Results.ColumnCount - 1

                                    v_column_name = ""
                                    If v_count <= v_max_column Then v_column_name = v_headers(v_count)
                                    If v_column_name = "" And CheckBox_Blanks_NA.Checked = True Then v_column_name = "N/A"
                                    ' Fields longer than their width keep width minus 3 characters
                                    ' plus "...". For example, a 70-character field in a column of
                                    ' width 60 shows 57 characters and the dots.
                                    If Len(v_column_name) > v_length_string(v_count) And Not v_split_char = "" Then
                                        v_column_name = Strings.Left(v_column_name, v_length_string(v_count) - 3) & "..."
                                    End If
                                    v_pad_str = v_pad_str & v_column_name.PadRight(v_length_string(v_count))
                                    If v_count < DataGridView_Results.ColumnCount - 1 Then v_pad_str = v_pad_str & "|"
                                Next v_count

                                Call AddItemToList(v_pad_str)
                                If v_counter >= v_lines_to_display Then v_checked_header = True
                            End If
                        End If

                        If readStream.EndOfStream = True Then v_checked_header = True
                    Loop Until v_checked_header = True
                    readStream.Close()
                    v_state = v_state + 1
                Loop Until v_state = 3
            Else
                Button_View_File.Visible = False
            End If
            ' The column spinner takes a zero-based index, so its maximum is the count minus one,
            ' never below 0. This also runs when the file is missing.
            v_column_count = v_column_count - 1
            If v_column_count < 0 Then v_column_count = 0
            NumericUpDown_Column_To_Work_On.Maximum = v_column_count
        Catch ex As Exception
            ErrorLog("ImportData", ex.Message)
        Finally
            Call Listbox_Grid_Refresh()
            Call WorkingOff()
        End Try
    End Sub
    Private Sub Listbox_Grid_Refresh()
        Call Listbox_Grid_Resize()
        Me.Refresh()
    End Sub
    Private Sub Listbox_Grid_Resize()
        Dim v_column_count As Int16

        v_column_count = DataGridView_Results.ColumnCount - 1
        ' With six or more grid columns, the grid is made taller and the list box is moved 14
        ' pixels down and made 14 shorter. Both layouts keep the list box bottom at the form
        ' height minus 133.
        If v_column_count < 5 Then
            DataGridView_Results.Size = New Size(GroupBox_Filter_TrimPad.Location.X - 10, 46)
            ListBox_Grid.Size = New Size(GroupBox_Display_Options.Size.Width, Size.Height - 366)
            ListBox_Grid.Location = New Size(3, 233)
        Else
            DataGridView_Results.Size = New Size(GroupBox_Filter_TrimPad.Location.X - 10, 58)
            ListBox_Grid.Size = New Size(GroupBox_Display_Options.Size.Width, Size.Height - 380)
            ListBox_Grid.Location = New Size(3, 247)
        End If
    End Sub
    Private Sub CheckDoubleQuotesNEW(ByRef v_read_line, ByRef v_split_char)
        Dim v_new_char As String

        v_new_char = Chr(96)
        ' When the quotes box is ticked, the line is passed through ReplaceQuotes with a backtick
        ' as the new delimiter and an empty replacement for quotes.
        If CheckBox_Quotes.Checked = True Then
            v_read_line = ReplaceQuotes(v_read_line, v_split_char, v_new_char, "")
        End If

    End Sub
    ''' <summary>
    ''' Every old delimiter first becomes a backtick. A quote at the line start or after a backtick
    ''' opens a field and is dropped, and backticks inside an open field turn back into the old
    ''' delimiter. A quote before a backtick or at the line end closes the field and is dropped. For
    ''' example, with ",", a,"b,c",d becomes a`b,c`d.
    ''' </summary>
    Private Sub CheckDoubleQuotes(ByRef v_read_line, ByRef v_split_char)
        Dim v_dbl_quote_start As Integer
        Dim v_length_of_text As Integer
        Dim v_char, v_single_quote, v_split_chars_old As String
        Dim v_quote_count, v_counter2, v_count_split_char As Integer
        Dim v_last_character As String
        Dim v_allow_to_write As Boolean
        Dim v_new_char As String = Chr(96)

        Dim v_sb As New StringBuilder

        v_split_chars_old = gv_split_char_import
        v_single_quote = Chr(34)
        v_allow_to_write = False
        v_last_character = ""

        If CheckBox_Quotes.Checked = True Then
            ' This uses the delimiter stored by ImportData rather than the argument. ImportData
            ' sets that value just before calling here, so the two match.
            v_read_line = v_read_line.replace(v_split_chars_old, Chr(96))

            v_length_of_text = Len(v_read_line)

            v_count_split_char = 1
            v_quote_count = 0
            v_dbl_quote_start = 0
            v_counter2 = 1
            Do Until v_counter2 > v_length_of_text
                v_char = Mid(v_read_line, v_counter2, 1)
                If v_char = v_single_quote Then ' only the first quote check remains
                    v_allow_to_write = False

                    ' Any other quote, including one in the middle of a field, is kept as text.
                    If v_dbl_quote_start = 0 And (v_counter2 = 1 Or v_last_character = "`") Then
                        v_dbl_quote_start = 1
                        v_allow_to_write = True
                    ElseIf v_dbl_quote_start = 1 Then
                        If v_counter2 < v_length_of_text Then
                            If Mid(v_read_line, v_counter2 + 1, 1) = "`" Then
                                v_dbl_quote_start = 0
                                v_allow_to_write = True
                            End If
                        Else
                            v_dbl_quote_start = 0
                            v_allow_to_write = True
                        End If
                    End If

                    If v_allow_to_write = False Then v_sb.Append(v_char)
                Else
                    If v_dbl_quote_start = 1 Then
                        If v_char = "`" Then
                            v_sb.Append(v_split_chars_old)
                        Else
                            v_sb.Append(v_char)
                        End If
                    ElseIf v_dbl_quote_start = 0 Then
                        v_sb.Append(v_char)
                    End If
                End If
                v_last_character = v_char

                v_counter2 = v_counter2 + 1
            Loop

            v_read_line = ""
            v_split_char = Chr(96)
            ' Trailing backticks are trimmed, so empty trailing fields vanish. For example, a,b,,
            ' gives two fields.
            v_read_line = v_sb.ToString.TrimEnd(v_split_char)
            v_sb.Length = 0
        End If
        v_sb = Nothing
        ' The caller's delimiter is set to a backtick whether or not the quotes box is ticked.
        v_split_char = v_new_char
    End Sub
    ''' <summary>
    ''' Every occurrence of the given character becomes "¬", and "¬" becomes the caller's delimiter.
    ''' </summary>
    Private Sub ReplaceChar(ByRef v_read_line, ByVal v_char, ByRef v_split_char)
        v_read_line = Replace(v_read_line, v_char, "¬")
        v_split_char = "¬"

    End Sub
    Private Sub AddItemToList(ByRef v_item_to_add As String)
        ' Removed the uneeded pad of 8 characters to the end of each new item to add.
        ' This in effect widen the column width.
        If Len(v_item_to_add) > 4600 Then v_item_to_add = Strings.Left(v_item_to_add, 4600)
        ListBox_Grid.Items.Add(v_item_to_add)
    End Sub
    ''' <summary>
    ''' Later checks override earlier ones in this order: text box, comma, pipe, tab, space, HTML
    ''' break. For example, with both pipe and tab ticked, the result is a tab.
    ''' </summary>
    Private Sub GetSplitChar(ByRef v_split_char As String)
        v_split_char = TextBox_Split_Char.Text
        If CheckBox_Comma.Checked = True Then v_split_char = ","
        If CheckBox_Pipe.Checked = True Then v_split_char = "|"
        If CheckBox_Tab.Checked = True Then v_split_char = vbTab
        If CheckBox_Space.Checked = True Then v_split_char = " "
        If CheckBox_HTML_Col_Break.Checked = True Then v_split_char = Chr(4)
    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        Save_Cl()
    End Sub

    ''' <summary>
    ''' The button passes True to Save_Click.
    ''' </summary>
    Private Sub Save_Cl()
        Save_Click(True)
    End Sub


End Class
