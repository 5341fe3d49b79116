''' <summary>
''' The jobs of the Filter tab's grid, the File renaming tab (renaming and split), the View tab,
''' the Edit tab's Run checks, and the settings, each through Form1 and its controls' own events.
''' </summary>
Public Class TabsTests

    ''' <summary>
    ''' Lines are joined with CRLF and one more CRLF is added, so Write(folder, "a.txt", "x", "y")
    ''' writes "x\r\ny\r\n"; the full path is returned so callers can put it straight into a path
    ''' box.
    ''' </summary>
    Private Shared Function Write(ByVal folder As String, ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p = Path.Combine(folder, name)
        File.WriteAllText(p, String.Join(vbCrLf, lines) & vbCrLf)
        Return p
    End Function

    ''' <summary>A form with a comma file of a header and three rows loaded in the grid (Grid button).</summary>
    Private Shared Function GridForm(ByVal folder As String) As Form1
        Dim f = NewForm()
        Dim data = Write(NewFolder(folder), "stock.csv", "id,name,qty", "3,pear,7", "1,apple,5", "2,fig,9")
        f.CheckBox_Comma.Checked = True
        f.ComboBox_File_Name.Text = data
        f.ComboBox_Header_File.Text = data
        f.NumericUpDown_Header_Line.Value = 1
        Click(f.Button_Refresh_Listbox_Grid)
        Return f
    End Function

#Region "Filter tab"

    <Fact>
    Public Sub Grid_loads_a_delimited_file_and_ticks_its_columns()
        Dim f = GridForm("grid")
        Dim rows = Items(f.ListBox_Grid)
        ' Five rows: the "Column n" label row, the header row and three data rows, with each cell
        ' padded to the widest text in its column, here the 8 characters of "Column 0".
        Assert.Equal(5, rows.Count)
        Assert.Equal("Column 0|Column 1|Column 2", rows(0))
        Assert.Equal("id      |name    |qty", rows(1))
        Assert.Equal("3       |pear    |7", rows(2))
        Assert.Equal(3, f.DataGridView_Results.Columns.Count)
        Click(f.Button_Untick_All_DataGridView_Results)
        ' Row 0 of the results grid holds one tick box per column, and Untick all and Tick all set
        ' every one of the three.
        Assert.All(Enumerable.Range(0, 3), Sub(c) Assert.False(f.DataGridView_Results.Rows(0).Cells(c).Value))
        Click(f.Button_Tick_All_DataGridView_Results)
        Assert.All(Enumerable.Range(0, 3), Sub(c) Assert.True(f.DataGridView_Results.Rows(0).Cells(c).Value))
    End Sub

    <Fact>
    Public Sub Grid_measures_the_header_line_of_a_separate_header_file()
        Dim f = NewForm()
        Dim folder = NewFolder("gridheader")
        f.CheckBox_Comma.Checked = True
        f.ComboBox_File_Name.Text = Write(folder, "rows.csv", "3,pear,7", "1,apple,5")
        f.ComboBox_Header_File.Text = Write(folder, "head.csv", "", "identifier,name,qty,unit price")
        f.NumericUpDown_Header_Line.Value = 2
        Click(f.Button_Refresh_Listbox_Grid)
        Assert.Equal({"Column 0  |Column 1|Column 2|Column 3", "identifier|name    |qty     |unit price", "3         |pear    |7       |"}, Items(f.ListBox_Grid).Take(3))
        Assert.Equal(4, f.DataGridView_Results.Columns.Count)
    End Sub

    <Fact>
    Public Sub Pre_spaced_filter_takes_an_empty_file()
        Dim f = NewForm()
        f.CheckBox_Pre_Spaced.Checked = True
        f.ComboBox_File_Name.Text = Path.Combine(NewFolder("prespaced"), "empty.txt")
        File.WriteAllText(f.ComboBox_File_Name.Text, "")
        Click(f.Button_Refresh_Listbox_Grid)
        ' An empty source file still yields a results file, holding one empty line rather than
        ' nothing.
        Assert.Equal({""}, File.ReadAllLines(SessionFile(f, "FilterResults.txt")))
    End Sub

    <Fact>
    Public Sub Save_to_file_writes_the_ticked_columns_with_the_header_and_quotes_then_Dequote_strips_them()
        Dim f = GridForm("save")
        Dim target = Path.Combine(WorkFolder, "save", "picked.csv")
        ' With every column ticked, Refresh copies the header and the rows to FilterResults.txt
        ' unchanged.
        Click(f.Button_Refresh)
        Assert.Equal("id,name,qty|3,pear,7|1,apple,5|2,fig,9", String.Join("|", File.ReadAllLines(SessionFile(f, "FilterResults.txt"))))
        f.ComboBox_File_Name.Text = Path.Combine(WorkFolder, "save", "stock.csv")
        f.NumericUpDown_Header_Line.Value = 1
        ' Unticking column 1 drops the name column from what Save writes.
        f.DataGridView_Results.Rows(0).Cells(1).Value = False
        f.CheckBox_Quotes.Checked = True
        SetField(f, "gv_macro_play", True)
        ' With these fields set before the click, Save writes straight to target, and the
        ' assertions below read that file.
        SetField(f, "gv_Save_Click", target)
        Click(f.Button_Save)
        Assert.Equal("""id"",""qty""|""3"",""7""|""1"",""5""|""2"",""9""", String.Join("|", File.ReadAllLines(target)))
        Assert.Equal("""id"",""qty""", File.ReadAllText(SessionFile(f, "FileHeader.txt")).TrimEnd())
        Assert.Equal(target, f.ComboBox_File_Name.Text)
        Assert.Equal("C:\FileFilter\%FF%\FileHeader.txt", f.ComboBox_Header_File.Text)
        Assert.Equal(0, f.NumericUpDown_Header_Line.Value)
        Assert.Equal({"Column 0|Column 1", "id      |qty", "3       |7"}, Items(f.ListBox_Grid).Take(3))

        ' De-quote rewrites the last saved file without quotes into FilterResults.txt and unticks
        ' Quotes.
        Click(f.Button_Dequote)
        Assert.Equal("id,qty|3,7|1,5|2,9", String.Join("|", File.ReadAllLines(SessionFile(f, "FilterResults.txt"))))
        Assert.False(f.CheckBox_Quotes.Checked)
        ' A second De-quote with no new save in between is refused; Answering collects the message
        ' shown, here exactly one.
        Dim shown = Answering(DialogResult.OK, Sub() Click(f.Button_Dequote))
        Assert.Equal({"Unable to De-quote: Please 'Save to file' first and then click the 'De-quote' button"}, shown)
        SetField(f, "gv_macro_play", False)
        f.ComboBox_File_Name.Text = Path.Combine(WorkFolder, "save", "missing.csv")
        ' Refresh on a file that does not exist shows a message ending in the missing path.
        shown = Answering(DialogResult.OK, Sub() Click(f.Button_Refresh))
        Assert.Single(shown, Function(x) x.EndsWith("Unable to find file " & Path.Combine(WorkFolder, "save", "missing.csv")))
        ' Saving from a missing file leaves the chosen file as it was.
        File.WriteAllText(target, "kept")
        f.ComboBox_File_Name.Text = Path.Combine(WorkFolder, "save", "missing.csv")
        SetField(f, "gv_macro_play", True)
        Click(f.Button_Save)
        ' Save from a missing source leaves the target's earlier content in place.
        Assert.Equal("kept", File.ReadAllText(target))
    End Sub

    <Fact>
    Public Sub Dequote_shows_a_write_failure_and_keeps_the_grid_on_its_source()
        Dim f = GridForm("dqlocked")
        Dim source = f.ComboBox_File_Name.Text
        Dim shown As List(Of String)
        ' FileShare.None keeps FilterResults.txt open exclusively, so De-quote's write fails. The
        ' test checks that the failure is reported under the "Unable to De-quote: " prefix and
        ' that the file box and grid still show the original source.
        Using locked As New FileStream(SessionFile(f, "FilterResults.txt"), FileMode.Create, FileAccess.Write, FileShare.None)
            shown = Answering(DialogResult.OK, Sub() Click(f.Button_Dequote))
        End Using
        Assert.Single(shown, Function(x) x.StartsWith("Unable to De-quote: "))
        Assert.Equal(source, f.ComboBox_File_Name.Text)
        Assert.Equal("3       |pear    |7", Items(f.ListBox_Grid)(2))
    End Sub

    <Fact>
    Public Sub Single_line_puts_each_field_under_its_header_label()
        Dim f = GridForm("pivot")
        ' Single line turns each row into one "label|value" line per field, with labels padded to
        ' the widest, "name". It then clears the header file and the comma choice. The grid's 10
        ' items match the nine lines plus one more row, in the same way as the label row of other
        ' grids.
        Click(f.Button_Pivot_Grid)
        Assert.Equal({"id  |3", "name|pear", "qty |7", "id  |1", "name|apple", "qty |5", "id  |2", "name|fig", "qty |9"}, File.ReadAllLines(SessionFile(f, "FilterResults.txt")))
        Assert.Equal("", f.ComboBox_Header_File.Text)
        Assert.False(f.CheckBox_Comma.Checked)
        Assert.Equal(10, f.ListBox_Grid.Items.Count)
    End Sub

    <Fact>
    Public Sub Convert_to_columns_makes_a_header_and_a_row_per_record_from_labelled_lines()
        Dim f = NewForm()
        f.ComboBox_File_Name.Text = Write(NewFolder("convert"), "records.txt", "START", "Name|Smith", "Phone|111", "Phone|222", "END", "START", "Name|Jones", "END")
        ' The markers are given in lower case while the file has "START" and "END", so marker
        ' matching ignores case.
        f.ComboBox_Filter_Start_Of_Record.Text = "start"
        f.ComboBox_Filter_End_Of_Record.Text = "end"
        f.TextBox_Filter_End_Label_Char.Text = "|"
        Click(f.Button_Filter_Convert_To_Columns)
        ' The header comes from the first record's labels; its repeated "Phone" label gives two
        ' columns. Each name is quoted and followed by "|".
        Assert.Equal("""Name""|""Phone""|""Phone""|", File.ReadAllText(SessionFile(f, "ColumnHeader.csv")).TrimEnd())
        ' The second record has no Phone lines, so its two Phone columns are written as empty
        ' quoted fields.
        Assert.Equal({"""Smith""|""111""|""222""|", """Jones""|""""|""""|"}, File.ReadAllLines(SessionFile(f, "ColumnData.csv")))
        Assert.Equal("2", f.Label_Matches_Count_Filter.Text)
        Assert.True(f.CheckBox_Quotes.Checked)
        Assert.Equal(1, f.NumericUpDown_Header_Line.Value)
    End Sub

    <Fact>
    Public Sub Convert_to_columns_without_a_label_char_puts_each_line_of_a_record_in_its_column()
        Dim f = NewForm()
        Dim data = Write(NewFolder("convertlines"), "records.txt", "start", "a", "end", "start", "b", "c", "end")
        f.ComboBox_File_Name.Text = data
        f.ComboBox_Filter_Start_Of_Record.Text = "start"
        f.ComboBox_Filter_End_Of_Record.Text = "end"
        Click(f.Button_Filter_Convert_To_Columns)
        ' With no label character, each whole line, markers included, fills the next column. The
        ' shorter first record gets an empty field before its "end", so both records end with
        ' "end" in the same last column.
        Assert.Equal({"""start""|""a""||""end""", """start""|""b""|""c""|""end"""}, File.ReadAllLines(SessionFile(f, "ColumnData.csv")))
        ' With no markers each line is a record of its own.
        f.ComboBox_File_Name.Text = data
        f.ComboBox_Filter_Start_Of_Record.Text = ""
        f.ComboBox_Filter_End_Of_Record.Text = ""
        Click(f.Button_Filter_Convert_To_Columns)
        ' Without markers every line becomes a one-field record.
        Assert.Equal({"""start""", """a""", """end""", """start""", """b""", """c""", """end"""}, File.ReadAllLines(SessionFile(f, "ColumnData.csv")))
        ' An output file that cannot be opened, here as a folder has its name, ends the job normally.
        f.ComboBox_File_Name.Text = data
        File.Delete(SessionFile(f, "ColumnData.csv"))
        ' A folder made with the output file's name stops the file being opened for writing. The
        ' job still finishes and points the file box at that path.
        Directory.CreateDirectory(SessionFile(f, "ColumnData.csv"))
        Click(f.Button_Filter_Convert_To_Columns)
        Assert.Equal(SessionFile(f, "ColumnData.csv"), f.ComboBox_File_Name.Text)
    End Sub

    <Fact>
    Public Sub Sort_grid_sorts_the_rows_below_the_labels_and_the_header()
        Dim f = GridForm("sort")
        Click(f.Button_Filter_Sort_Grid)
        Assert.Equal({"Column 0|Column 1|Column 2", "id      |name    |qty", "1       |apple   |5", "2       |fig     |9", "3       |pear    |7"}, Items(f.ListBox_Grid))
        f.NumericUpDown_Header_Line.Value = 0
        Click(f.Button_Filter_Sort_Grid)
        Assert.Equal({"1       |apple   |5", "2       |fig     |9", "3       |pear    |7", "id      |name    |qty"}, Items(f.ListBox_Grid).Skip(1))
    End Sub

    <Fact>
    Public Sub Paste_from_the_clipboard_fills_the_grid_and_Copy_lines_puts_the_rows_back()
        Dim f = NewForm()
        f.CheckBox_Pipe.Checked = True
        Clipboard.SetText("b|2" & vbCrLf & "a|1")
        Click(f.Button_Paste_Clip_Board_To_Listbox_Grid)
        ' Pasted text is saved verbatim, without a trailing line break, to the session
        ' FilterPasted.txt, and that file is then loaded into the grid with the pipe delimiter.
        Assert.Equal("b|2" & vbCrLf & "a|1", File.ReadAllText(SessionFile(f, "FilterPasted.txt")))
        Assert.Equal("C:\FileFilter\%FF%\FilterPasted.txt", f.ComboBox_File_Name.Text)
        Assert.Equal({"Column 0|Column 1", "b       |2", "a       |1"}, Items(f.ListBox_Grid))
        Clipboard.Clear()
        Click(f.Button_Copy_Listbox_Grid_To_Clipboard)
        ' Copy lines copies the padded data rows without the label row, joined by
        ' Environment.NewLine with nothing after the last.
        Assert.Equal("b       |2" & Environment.NewLine & "a       |1", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub Paste_of_HTML_keeps_the_text_before_its_first_line_break()
        Dim f = NewForm()
        Dim pasted = Function(fragment As String) As String()
                         Dim data As New DataObject()
                         ' The clipboard holds both an HTML form and a plain text form. The saved
                         ' lines never contain "text", so the paste takes the HTML form and shows
                         ' no message.
                         data.SetData(DataFormats.Html, "Version:0.9" & vbCrLf & "StartHTML:0000000105" & vbCrLf & "EndHTML:0000000199" & vbCrLf & "StartFragment:0000000141" & vbCrLf & "EndFragment:0000000163" & vbCrLf &
                                      "<html><body>" & vbCrLf & "<!--StartFragment-->" & fragment & "<!--EndFragment-->" & vbCrLf & "</body></html>")
                         data.SetData(DataFormats.Text, "text")
                         Clipboard.SetDataObject(data)
                         Assert.Empty(Answering(DialogResult.OK, Sub() Click(f.Button_Paste_Clip_Board_To_Listbox_Grid)))
                         Return File.ReadAllLines(SessionFile(f, "FilterPasted.txt"))
                     End Function
        ' The tags are dropped, and the saved file starts with an empty line before the fragment's
        ' text.
        Assert.Equal({"", "pear 7"}, pasted("<b>pear</b> 7"))
        ' A <br> inside the fragment starts a new line in the saved file.
        Assert.Equal({"", "fruit", "pear 7"}, pasted("<b>fruit</b><br>pear 7"))
    End Sub

    <Fact>
    Public Sub Search_within_this_list_saves_the_grid_and_sends_the_File_tab_to_it()
        Dim f = GridForm("within")
        f.TabControl1.SelectedIndex = 1
        ' Search within this list (Button_File) on tab 1 saves the grid as comma lines to
        ' FilterResults.txt, points the File tab's search box at that file and selects tab 0.
        Click(f.Button_File)
        Assert.Equal("C:\FileFilter\%FF%\FilterResults.txt", f.ComboBox_File_To_Search.Text)
        Assert.Equal(0, f.TabControl1.SelectedIndex)
        Assert.Equal({"id,name,qty", "3,pear,7", "1,apple,5", "2,fig,9"}, File.ReadAllLines(SessionFile(f, "FilterResults.txt")))
    End Sub

    <Fact>
    Public Sub Refresh_columns_with_a_new_column_waits_for_its_header_and_adds_it()
        Dim f = GridForm("addcol")
        f.CheckBox_Filter_Add_Column.Checked = True
        ' A Windows Forms timer raises Tick on the UI thread, so it can only fire while Refresh
        ' keeps handling window messages as it waits for the new column's header. The handler
        ' stops the timer first so it fires once.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   f.TextBox_New_Column_Header.Text = "price"
                                   Click(f.Button_Add_New_Column_Header)
                               End Sub
        timer.Start()
        Click(f.Button_Refresh)
        ' The new column gets its header appended and an empty field added to each data row; the
        ' Add column box is unticked afterwards.
        Assert.Equal({"id,name,qty,price", "3,pear,7,", "1,apple,5,", "2,fig,9,"}, File.ReadAllLines(SessionFile(f, "FilterResults.txt")))
        Assert.False(f.CheckBox_Filter_Add_Column.Checked)
    End Sub

#End Region

#Region "File renaming tab"

    Private Shared Function Names(ByVal folder As String) As String()
        ' Ordinal order puts upper case before lower case, for example "EFG.TXT" before "abc.txt",
        ' so expected arrays must follow that order.
        Return Directory.GetFiles(folder).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray()
    End Function

    Private Shared Function Renaming(ByVal f As Form1) As String()
        ' The first item of the renaming list is its Directory line, which is skipped before
        ' sorting.
        Return Items(f.ListBox_Rename_Files).Skip(1).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray()
    End Function

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Rename_from_a_mapping_file_previews_renames_and_copies_the_list()
        Dim f = NewForm(False)
        Dim folder = NewFolder("rename")
        Write(folder, "old1.txt", "1")
        Write(folder, "old2.txt", "2")
        ' Each map line is old name, new name and type, and the type works with or without its
        ' dot. The third line names a file that does not exist.
        f.TextBox_Rename_File_To_Use.Text = Write(NewFolder("rename-map"), "map.csv", "old1,new1,txt", "old2,new2,.txt", "gone,new3,txt")
        f.TextBox_Directory_Name.Text = folder
        Click(f.Button_Preview_Rename)
        ' Preview lists every map line, the missing file included, after a Directory line ending
        ' in "\", and renames nothing.
        Assert.Equal({"Directory: " & folder & "\", "Rename: old1.txt    To: new1.txt", "Rename: old2.txt    To: new2.txt", "Rename: gone.txt    To: new3.txt"}, Items(f.ListBox_Rename_Files))
        Assert.Equal({"old1.txt", "old2.txt"}, Names(folder))
        Click(f.Button_Rename_Files)
        Assert.Equal({"new1.txt", "new2.txt"}, Names(folder))
        Assert.Equal("Renamed: old1.txt    To: new1.txt", Items(f.ListBox_Rename_Files)(1))
        ' The missing file is listed as Failed in place, and an "Error " line is added after the
        ' three entries.
        Assert.Equal("Failed: gone.txt    To: new3.txt", Items(f.ListBox_Rename_Files)(3))
        Assert.StartsWith("Error ", Items(f.ListBox_Rename_Files)(4))
        Click(f.Button_Renaming_Copy_To_Clipboard)
        Assert.Equal(String.Join(Environment.NewLine, Items(f.ListBox_Rename_Files)), Clipboard.GetText())
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Change_suffix_types_renames_one_type_and_refuses_a_wildcard()
        Dim f = NewForm(False)
        Dim folder = NewFolder("suffix")
        Write(folder, "a.txt", "a")
        Write(folder, "b.txt", "b")
        Write(folder, "c.log", "c")
        f.TextBox_Directory_Name.Text = folder
        f.TextBox_Rename_From_File_Suffix_Types.Text = "txt"
        f.TextBox_Rename_To_File_Suffix_Types.Text = "bak"
        Click(f.Button_Preview_Change_File_Suffix_Types)
        Assert.Equal("*.txt", f.TextBox_Rename_From_File_Suffix_Types.Text)
        ' Preview rewrites the boxes into masks: "txt" becomes "*.txt" and "bak" becomes ".bak";
        ' only the two .txt files are listed.
        Assert.Equal(".bak", f.TextBox_Rename_To_File_Suffix_Types.Text)
        Assert.Equal({"Rename: a.txt    To: a.bak", "Rename: b.txt    To: b.bak"}, Renaming(f))
        Assert.Equal({"a.txt", "b.txt", "c.log"}, Names(folder))
        Click(f.Button_Change_File_Suffix_Types)
        Assert.Equal({"Renamed: a.txt    To: a.bak", "Renamed: b.txt    To: b.bak"}, Renaming(f))
        Assert.Equal({"a.bak", "b.bak", "c.log"}, Names(folder))
        f.TextBox_Rename_From_File_Suffix_Types.Text = "log"
        f.TextBox_Rename_To_File_Suffix_Types.Text = "*.*"
        ' A wildcard as the new type is refused and no file changes name.
        Click(f.Button_Change_File_Suffix_Types)
        Assert.Equal({"a.bak", "b.bak", "c.log"}, Names(folder))
        ' An empty type box gives the mask "*.", which takes a name without a dot.
        Write(folder, "readme", "r")
        f.TextBox_Rename_From_File_Suffix_Types.Text = ""
        f.TextBox_Rename_To_File_Suffix_Types.Text = "txt"
        Click(f.Button_Change_File_Suffix_Types)
        Assert.Equal({"Renamed: readme    To: readme.txt"}, Renaming(f))
        Assert.Equal({"a.bak", "b.bak", "c.log", "readme.txt"}, Names(folder))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Remove_non_numeric_keeps_the_digits_and_skips_names_without_or_with_only_digits()
        Dim f = NewForm(False)
        Dim folder = NewFolder("numeric")
        For Each n In {"AB12.txt", "CD12.txt", "34.txt", "XY.txt", "Q5.log"}
            Write(folder, n, n)
        Next
        f.TextBox_Directory_Name.Text = folder
        f.TextBox_Rename_File_Suffix_Types.Text = "txt"
        Click(f.Button_Preview_Rmove_Non_Numeric)
        ' AB12 and CD12 both become 12, with the type shown upper-cased. "34.txt" is all digits
        ' and "XY.txt" has none, so neither is listed; "Q5.log" is of another type.
        Assert.Equal({"Rename: AB12.txt    To: 12.TXT", "Rename: CD12.txt    To: 12.TXT"}, Renaming(f))
        Click(f.Button_Remove_Non_Numeric)
        Dim list = Renaming(f)
        ' Both files aim at 12.TXT, so one rename succeeds and the other fails on the name already
        ' taken.
        Assert.Equal(1, list.Count(Function(x) x.StartsWith("Renamed: ") AndAlso x.EndsWith("    To: 12.TXT")))
        Assert.Equal(1, list.Count(Function(x) x.StartsWith("Failed: ") AndAlso x.EndsWith("    To: 12.TXT")))
        ' Which of AB12 and CD12 is left unrenamed is not fixed, so names ending in "12.txt" are
        ' filtered out and the total is checked instead.
        Assert.Equal({"12.TXT", "34.txt", "Q5.log", "XY.txt"}, Names(folder).Where(Function(x) Not x.EndsWith("12.txt")))
        Assert.Equal(5, Names(folder).Length)
        Write(folder, "EF56", "e")
        f.TextBox_Rename_File_Suffix_Types.Text = ""
        Click(f.Button_Preview_Rmove_Non_Numeric)
        ' An empty type box matches a dotless name, and the result gets no type added.
        Assert.Equal({"Rename: EF56    To: 56"}, Renaming(f))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Trim_file_names_by_each_mode_and_leaves_short_names()
        Dim f = NewForm(False)
        Dim folder = NewFolder("trim")
        Write(folder, "ABCDEFG.txt", "a")
        Write(folder, "abc.txt", "b")
        f.TextBox_Directory_Name.Text = folder
        f.TextBox_Trim_File_Suffix_Types.Text = "txt"
        f.NumericUpDown_Trim_File_Name_Length.Value = 3
        ' With length 3, "ABCDEFG" becomes DEFG by cutting 3 from the left, ABCD by cutting 3 from
        ' the right, ABC by keeping the left 3 and EFG by keeping the right 3. "abc.txt" is
        ' already 3 long and is never listed.
        For Each m In {"Left|DEFG", "Right|ABCD", "Keep L|ABC", "Keep R|EFG"}
            f.ComboBox_Trim_File_Name.Text = m.Split("|"c)(0)
            Click(f.Button_Preview_Trim_File_Name)
            Assert.Equal({"Rename: ABCDEFG.txt    To: " & m.Split("|"c)(1) & ".TXT"}, Renaming(f))
        Next
        ' The trim runs with the last mode set in the loop, Keep R.
        Click(f.Button_Trim_File_Name)
        Assert.Equal({"Renamed: ABCDEFG.txt    To: EFG.TXT"}, Renaming(f))
        Assert.Equal({"EFG.TXT", "abc.txt"}, Names(folder))
        Write(folder, "ABCDEFGH", "c")
        f.TextBox_Trim_File_Suffix_Types.Text = ""
        Click(f.Button_Preview_Trim_File_Name)
        ' With an empty type box only the dotless "ABCDEFGH" is taken, keeping its right 3
        ' characters as FGH.
        Assert.Equal({"Rename: ABCDEFGH    To: FGH"}, Renaming(f))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Split_a_file_by_lines_lists_its_pieces_and_stops_at_the_trial_file_count()
        Dim f = NewForm(False)
        Dim folder = NewFolder("split")
        f.NumericUpDown_Split_A_File_File_Stop_At.Value = 20
        f.NumericUpDown_Split_A_File_File_Lines.Value = 100
        ' 250 lines at 100 per piece gives pieces of 100, 100 and 50 lines. They are written to a
        ' "SplitFile" folder named after the source and named by a five-digit counter plus the
        ' source's type.
        Write(folder, "data.txt", Enumerable.Range(1, 250).Select(Function(i) "line" & i).ToArray())
        f.TextBox_Directory_Name.Text = folder
        f.TextBox_Split_A_File_Name.Text = "data.txt"
        Click(f.Button_Split_A_File_File)
        Dim pieces = Path.Combine(folder, "SplitFiledata")
        Assert.Equal({"00001.txt", "00002.txt", "00003.txt"}, Names(pieces))
        Assert.Equal(Enumerable.Range(101, 100).Select(Function(i) "line" & i), File.ReadAllLines(Path.Combine(pieces, "00002.txt")))
        Assert.Equal(50, File.ReadAllLines(Path.Combine(pieces, "00003.txt")).Length)
        Dim list = Items(f.ListBox_Rename_Files)
        Assert.Equal("Directory: " & folder, list(0))
        ' Each piece's entry is tab-separated and holds its path, line count, record count (0 with
        ' no record end set) and last line.
        Assert.Equal("File: " & folder & "\SplitFiledata\00001.txt" & vbTab & "Contains:     100 lines" & vbTab & "(Records: 0)" & vbTab & "Last line: line100", list(1))
        Assert.Equal("data.txt contained 250 lines (0 records) which has been split into 3 files", list.Last())

        Write(folder, "data.txt", Enumerable.Range(1, 2050).Select(Function(i) "line" & i).ToArray())
        Click(f.Button_Split_A_File_File)
        ' 2050 lines would need 21 pieces, so the split stops at the file limit of 20 and reports
        ' only the 2000 lines written.
        Assert.Equal(20, Names(pieces).Length)
        Assert.Contains("The procedure was stopped early as the total files reached the requested maximum file count of 20 files", Items(f.ListBox_Rename_Files))
        Assert.Equal("data.txt contained 2000 lines (0 records) which has been split into 20 files", Items(f.ListBox_Rename_Files).Last())
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Split_a_file_by_record_end_ends_each_piece_at_a_record_end_and_stops_at_a_record_count()
        Dim f = NewForm(False)
        Dim folder = NewFolder("split-records")
        f.NumericUpDown_Split_A_File_File_Stop_At.Value = 20
        f.NumericUpDown_Split_A_File_File_Lines.Value = 100
        Dim lines As New List(Of String)
        For r = 1 To 8
            ' Eight records of 30 lines each, 29 fields and an "end of recN" line, giving 240
            ' lines.
            lines.AddRange(Enumerable.Range(1, 29).Select(Function(i) "rec" & r & " field" & i))
            lines.Add("end of rec" & r)
        Next
        Write(folder, "orders.dat", lines.ToArray())
        f.TextBox_Directory_Name.Text = folder
        f.TextBox_Split_A_File_Name.Text = "orders.dat"
        f.ComboBox_Split_A_File_File_Record_End.Text = "END"
        f.CheckBox_Split_A_File_File_Record_End_Leftmost.Checked = True
        ' "END" is matched case-insensitively at the line start, and a piece is cut only at a
        ' record end. Three records make 90 lines, under 100, so piece 1 runs to the end of record
        ' 4 at 120 lines, and piece 2 holds records 5 to 8.
        Click(f.Button_Split_A_File_File)
        Dim pieces = Path.Combine(folder, "SplitFileorders")
        Assert.Equal({"00001.dat", "00002.dat"}, Names(pieces))
        Assert.Equal("end of rec4", File.ReadAllLines(Path.Combine(pieces, "00001.dat")).Last())
        Assert.Contains("(Records: 4)" & vbTab & "Last line: end of rec8", Items(f.ListBox_Rename_Files)(2))
        Assert.Equal("orders.dat contained 240 lines (8 records) which has been split into 2 files", Items(f.ListBox_Rename_Files).Last())

        f.NumericUpDown_Split_A_File_Record_Stop_At.Value = 5
        Click(f.Button_Split_A_File_File)
        ' With a record limit of 5, piece 2 holds only record 5, its 30 lines.
        Assert.Equal(30, File.ReadAllLines(Path.Combine(pieces, "00002.dat")).Length)
        Assert.Contains("The procedure was stopped early as the total records reached the requested maximum record count of 5 records", Items(f.ListBox_Rename_Files))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Split_a_file_with_record_ids_in_the_piece_names_lists_a_failed_rename_and_shows_its_button_again()
        Dim f = NewForm(False)
        Dim folder = NewFolder("split-ids")
        f.NumericUpDown_Split_A_File_File_Stop_At.Value = 20
        f.NumericUpDown_Split_A_File_File_Lines.Value = 2
        Write(folder, "ids.txt", "id=A1;x", "id=A2;y", "id=2020/01/05;z")
        f.TextBox_Directory_Name.Text = folder
        f.TextBox_Split_A_File_Name.Text = "ids.txt"
        f.CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = True
        ' The text between "id=" and ";" in each piece's records is added to its name with "^"
        ' separators, so piece 1 becomes "00001^A1^A2^.txt" inside a "SplitFile^ids" folder.
        f.ComboBox_Split_A_File_Record_Label.Text = "id="
        f.TextBox_Split_A_File_End_Character.Text = ";"
        Click(f.Button_Split_A_File_File)
        ' The second piece's name would hold the "/" of its date, so its rename fails.
        Assert.Equal({"00001^A1^A2^.txt", "00002.txt"}, Names(Path.Combine(folder, "SplitFile^ids")))
        Assert.StartsWith("Error ", Items(f.ListBox_Rename_Files).Last())
        ' After the failed rename the split button is shown again and the working box is hidden.
        Assert.True(Shown(f.Button_Split_A_File_File))
        Assert.False(Shown(f.TextBox_Working_Renaming))
    End Sub

#End Region

#Region "View tab"

    <Fact>
    Public Sub View_pages_through_a_file_and_counts_its_lines()
        Dim f = NewForm()
        ' 10000 lines of 50 bytes: 500000 bytes, two and a half pages of 200000.
        f.ComboBox_View_FileToDisplay.Text = Write(NewFolder("view"), "big.txt", Enumerable.Range(1, 10000).Select(Function(i) "row " & i.ToString("D5") & New String("."c, 39)).ToArray())
        Dim page = Function(button As Button) As String
                       Click(button)
                       ' Each page is identified by the start position label and the first 9
                       ' characters shown.
                       Return f.Label_Start_Char_Actual_Position.Text & " " & f.RichTextBox_ViewFileToDisplay.Text.Substring(0, 9)
                   End Function
        Assert.Equal("0 row 00001", page(f.Button_ViewFileToDisplay))
        ' A 200000-byte page holds 4000 of the 50-byte lines.
        Assert.Equal("4000", f.Label_View_DisplayedLinesCount.Text)
        Assert.Equal("9900", f.Label_View_LinesGuessCount.Text)
        Assert.Equal("200000 row 04001", page(f.Button_ViewPageDown))
        Assert.Equal("400000 row 08001", page(f.Button_ViewPageDown))
        ' A third page down would start past the end, so the view stays at 400000.
        Assert.Equal("400000 row 08001", page(f.Button_ViewPageDown))
        Assert.Equal("200000 row 04001", page(f.Button_ViewPageUp))
        ' End shows the last full page, from 500000 - 200000 = 300000, which begins at row 06001.
        Assert.Equal("300000 row 06001", page(f.Button_ViewEnd))
        Assert.Equal("0 row 00001", page(f.Button_ViewStart))
        ' Page up at the start stays at 0.
        Assert.Equal("0 row 00001", page(f.Button_ViewPageUp))
        Click(f.Button_View_LinesActual)
        ' The actual count reads the whole file and finds all 10000 lines.
        Assert.Equal("10000", f.Label_View_LinesActualCount.Text)
    End Sub

    <Fact>
    Public Sub Pretty_XML_indents_the_shown_text_and_on_view_of_an_xml_file_when_auto()
        Dim f = NewForm()
        ' The shown text is split on LF with CR stripped and blank lines dropped, so line-ending
        ' style does not affect the comparison.
        Dim lines = Function() f.RichTextBox_ViewFileToDisplay.Text.Split(ChrW(10)).Select(Function(x) x.TrimEnd(ChrW(13))).Where(Function(x) x <> "").ToArray()
        f.RichTextBox_ViewFileToDisplay.Text = "<a><b>1</b><c>2</c></a>"
        Click(f.Button_ViewPretty)
        ' Pretty XML indents each nesting level by two spaces.
        Assert.Equal({"<a>", "  <b>1</b>", "  <c>2</c>", "</a>"}, lines())
        f.CheckBox_ViewAutoPretty.Checked = True
        f.ComboBox_View_FileToDisplay.Text = Path.Combine(NewFolder("pretty"), "one.xml")
        File.WriteAllText(f.ComboBox_View_FileToDisplay.Text, "<r><x>9</x></r>")
        Click(f.Button_ViewFileToDisplay)
        ' With auto pretty ticked, viewing an .xml file indents it without pressing the button.
        Assert.Equal({"<r>", "  <x>9</x>", "</r>"}, lines())
    End Sub

#End Region

#Region "Edit tab"

    ''' <summary>A line of 80 characters: the tag, then each field (1-based column, text) in place.</summary>
    Private Shared Function Line(ByVal tag As String, ByVal ParamArray fields() As Object) As String
        ' Fields come in pairs of 1-based column and text. For example, Line("ILDB", 12,
        ' "000000000001500") puts the 15 digits in columns 12 to 26. A field running past column
        ' 80 makes CopyTo throw.
        Dim chars = tag.PadRight(80).ToCharArray()
        For i = 0 To fields.Length - 1 Step 2
            CStr(fields(i + 1)).CopyTo(0, chars, CInt(fields(i)) - 1, CStr(fields(i + 1)).Length)
        Next
        Return New String(chars)
    End Function

    <Fact>
    Public Sub Run_checks_recalculates_each_record_and_the_totals_and_counts_the_changed_lines()
        Dim f = NewForm()
        ' Record 1: labour (S at column 20), rate 1500, hours 2000, crew 100.
        ' Record 2: equipment (Z), rate 1000, hours 500, crew 1000.
        Dim source = {"HDR", "ODD 1",
            Line("ILDB", 12, "000000000001500"), Line("ILDC", 20, "S"), Line("ILDE", 35, "00000000002000", 65, "000100"),
            "ODD 2",
            Line("ILDB", 12, "000000000001000"), Line("ILDC", 20, "Z"), Line("ILDE", 35, "00000000000500", 65, "001000"),
            Line("STL Z"), Line(""), Line(""), Line("VRSAZ"),
            Line("STL S001500"), Line(""), Line(""), Line("VRSAS"),
            Line("TLR "), Line("TLRA"), Line("TLRB"), Line("TOT "), Line("TOTA")}
        f.ComboBox_Edit_FileToSearch.Text = Write(NewFolder("edit"), "job.txt", source)
        Click(f.Button_Edit_RunChecks)
        ' The output has one more element than the source because the text ends in a line break;
        ' field uses Mid, so its start is 1-based.
        Dim result = f.RichTextBox_Edit_Output.Text.Split(ChrW(10)).Select(Function(x) x.TrimEnd(ChrW(13))).ToArray()
        Dim field = Function(index As Integer, start As Integer, length As Integer) Mid(result(index), start, length)
        Assert.Equal("2", f.Label_Edit_RecordCount.Text)
        Assert.Equal(source.Length + 1, result.Length)
        ' Labour load 2000*1500/10000*0.1 = 30 -> 3000; wage 3000000-3000; rate 2000-0.
        Assert.Equal("00000000003000", field(4, 50, 14))
        Assert.Equal("00000002997000", field(3, 5, 14))
        Assert.Equal("00000000002000", field(2, 49, 14))
        ' Equipment load 500*1000/10000*1 = 50 -> 5000; wage 500000-5000; rate 500-100*Int(0.55).
        Assert.Equal("00000000005000", field(8, 50, 14))
        Assert.Equal("00000000495000", field(7, 5, 14))
        Assert.Equal("00000000000500", field(6, 49, 14))
        ' Equipment total 500*1000/100, labour total 2000*1500/100, labour load 30000*0.15.
        Assert.Equal("0000000001 000000005000", field(9, 14, 23))
        Assert.Equal("000000005000", field(12, 66, 12))
        Assert.Equal("0000000001 000000030000", field(13, 14, 23))
        Assert.Equal("000000004500", field(14, 57, 12))
        Assert.Equal("000000034500", field(15, 18, 12))
        Assert.Equal("000000030000 000000004500 000000034500", field(16, 27, 38))
        Assert.Equal("0000000002 000000035000", field(17, 5, 23))
        Assert.Equal("000000039500", field(18, 57, 12))
        Assert.Equal("000000039500", field(19, 5, 12))
        Assert.Equal("000000035000 000000035000 000000004500 000000039500", field(20, 5, 51))
        Assert.Equal("000000039500", field(21, 5, 12))
        Assert.Equal(source.Take(2), result.Take(2))
        ' 19 of the 22 source lines differ after the checks.
        Assert.Equal("19", f.Label_Edit_ChangesCount.Text)
        ' The searched file is put first in the box's history.
        Assert.Equal(f.ComboBox_Edit_FileToSearch.Text, f.ComboBox_Edit_FileToSearch.Items(0))
    End Sub

    <Fact>
    Public Sub Run_checks_keeps_the_characters_after_a_field_and_adds_none_at_a_line_end()
        Dim f = NewForm()
        f.ComboBox_Edit_FileToSearch.Text = Write(NewFolder("edit-tail"), "tail.txt", "TLR 9999999999 999999999999", "TOTA999999999999XY")
        Click(f.Button_Edit_RunChecks)
        Dim result = f.RichTextBox_Edit_Output.Text.Split(ChrW(10)).Select(Function(x) x.TrimEnd(ChrW(13))).ToArray()
        ' The numbers are rewritten from records that are absent here, giving zeros. The "XY"
        ' after the field is kept, and a line ending right after a field gets nothing appended.
        Assert.Equal({"TLR 0000000000 000000000000", "TOTA000000000000XY"}, result.Take(2))
    End Sub

#End Region

#Region "Settings"

    <Fact>
    Public Sub Combo_box_histories_saved_at_exit_come_back_at_start()
        Dim f = NewForm()
        Try
            f.ComboBox_File_To_Search.Items.AddRange({"/data/one.txt", "/data/two.txt", "C:\FileFilter\%FF%\SearchResults.txt", "/data/one.txt"})
            f.ComboBox_Split_A_File_Record_Label.Items.Add("<id>")
            f.ComboBox_View_FileToDisplay.Items.Add("/data/big.log")
            Run(f, "Save_Settings")
            ' Save_Settings writes each history entry as "box name|item" to Combobox.dat.
            Assert.Contains("ComboBox_Split_A_File_Record_Label|<id>", File.ReadAllLines("C:\FileFilter\Data\Combobox.dat"))
            Dim g = NewForm()
            ' On reload the duplicate "/data/one.txt" appears once and the session
            ' SearchResults.txt entry is left out.
            Assert.Equal({"/data/one.txt", "/data/two.txt"}, g.ComboBox_File_To_Search.Items.Cast(Of String))
            Assert.Equal({"<id>"}, g.ComboBox_Split_A_File_Record_Label.Items.Cast(Of String))
            Assert.Equal({"/data/big.log"}, g.ComboBox_View_FileToDisplay.Items.Cast(Of String))
            Assert.True(GetField(g, "gv_LoadSuccessful"))
        Finally
            ' The settings file is deleted so that forms made by later tests start without this
            ' history.
            File.Delete("C:\FileFilter\Data\Combobox.dat")
        End Try
    End Sub

    <Fact>
    Public Sub F1_to_F5_select_the_first_five_tabs()
        Dim f = NewForm()
        f.TabControl1.SelectedIndex = 7
        ' The keys are pressed out of order from tab 7, and each sets the tab index to its
        ' distance from F1, F1 to F5 giving 0 to 4.
        For Each k In {Keys.F3, Keys.F1, Keys.F4, Keys.F2, Keys.F5}
            Raise(f, "OnKeyDown", New KeyEventArgs(k))
            Assert.Equal(k - Keys.F1, f.TabControl1.SelectedIndex)
        Next
        Assert.Equal("FTP", f.TabControl1.SelectedTab.Text)
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.F6))
        ' F6 is not mapped, so the fifth tab stays selected.
        Assert.Equal(4, f.TabControl1.SelectedIndex)
    End Sub

#End Region

End Class
