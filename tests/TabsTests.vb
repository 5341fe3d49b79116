''' <summary>
''' The jobs of the Filter tab's grid, the File renaming tab (renaming and split), the View tab,
''' the Edit tab's Run checks, and the settings, each through Form1 and its controls' own events.
''' </summary>
Public Class TabsTests

    Private Shared Function Write(ByVal folder As String, ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p = Path.Combine(folder, name)
        File.WriteAllText(p, String.Join(vbCrLf, lines) & vbCrLf)
        Return p
    End Function

    Private Shared Function Items(ByVal list As ListBox) As List(Of String)
        Return list.Items.Cast(Of Object).Select(Function(x) x.ToString().TrimEnd()).ToList()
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
        Assert.Equal(5, rows.Count)
        Assert.Equal("Column 0|Column 1|Column 2", rows(0))
        Assert.Equal("id      |name    |qty", rows(1))
        Assert.Equal("3       |pear    |7", rows(2))
        Assert.Equal(3, f.DataGridView_Results.Columns.Count)
        Click(f.Button_Untick_All_DataGridView_Results)
        Assert.All(Enumerable.Range(0, 3), Sub(c) Assert.False(f.DataGridView_Results.Rows(0).Cells(c).Value))
        Click(f.Button_Tick_All_DataGridView_Results)
        Assert.All(Enumerable.Range(0, 3), Sub(c) Assert.True(f.DataGridView_Results.Rows(0).Cells(c).Value))
    End Sub

    <Fact>
    Public Sub Save_to_file_writes_the_ticked_columns_with_the_header_and_quotes_then_Dequote_strips_them()
        Dim f = GridForm("save")
        Dim target = Path.Combine(WorkFolder, "save", "picked.csv")
        Click(f.Button_Refresh)
        Assert.Equal("id,name,qty|3,pear,7|1,apple,5|2,fig,9", String.Join("|", File.ReadAllLines(SessionFile(f, "FilterResults.txt"))))
        f.ComboBox_File_Name.Text = Path.Combine(WorkFolder, "save", "stock.csv")
        f.NumericUpDown_Header_Line.Value = 1
        f.DataGridView_Results.Rows(0).Cells(1).Value = False
        f.CheckBox_Quotes.Checked = True
        SetField(f, "gv_macro_play", True)
        SetField(f, "gv_Save_Click", target)
        Click(f.Button_Save)
        Assert.Equal("""id"",""qty""|""3"",""7""|""1"",""5""|""2"",""9""", String.Join("|", File.ReadAllLines(target)))
        Assert.Equal("""id"",""qty""", File.ReadAllText(SessionFile(f, "FileHeader.txt")).TrimEnd())
        Assert.Equal(target, f.ComboBox_File_Name.Text)
        Assert.Equal("C:\FileFilter\%FF%\FileHeader.txt", f.ComboBox_Header_File.Text)
        Assert.Equal(0, f.NumericUpDown_Header_Line.Value)
        Assert.Equal({"Column 0|Column 1", "id      |qty", "3       |7"}, Items(f.ListBox_Grid).Take(3))

        Click(f.Button_Dequote)
        Assert.Equal("id,qty|3,7|1,5|2,9", String.Join("|", File.ReadAllLines(SessionFile(f, "FilterResults.txt"))))
        Assert.False(f.CheckBox_Quotes.Checked)
        Dim shown = Answering(DialogResult.OK, Sub() Click(f.Button_Dequote))
        Assert.Equal({"Unable to De-quote: Please 'Save to file' first and then click the 'De-quote' button"}, shown)
    End Sub

    <Fact>
    Public Sub Single_line_puts_each_field_under_its_header_label()
        Dim f = GridForm("pivot")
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
        f.ComboBox_Filter_Start_Of_Record.Text = "start"
        f.ComboBox_Filter_End_Of_Record.Text = "end"
        f.TextBox_Filter_End_Label_Char.Text = "|"
        Click(f.Button_Filter_Convert_To_Columns)
        Assert.Equal("""Name""|""Phone""|""Phone""|", File.ReadAllText(SessionFile(f, "ColumnHeader.csv")).TrimEnd())
        Assert.Equal({"""Smith""|""111""|""222""|", """Jones""|""""|""""|"}, File.ReadAllLines(SessionFile(f, "ColumnData.csv")))
        Assert.Equal("2", f.Label_Matches_Count_Filter.Text)
        Assert.True(f.CheckBox_Quotes.Checked)
        Assert.Equal(1, f.NumericUpDown_Header_Line.Value)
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
        Assert.Equal("b|2" & vbCrLf & "a|1", File.ReadAllText(SessionFile(f, "FilterPasted.txt")))
        Assert.Equal("C:\FileFilter\%FF%\FilterPasted.txt", f.ComboBox_File_Name.Text)
        Assert.Equal({"Column 0|Column 1", "b       |2", "a       |1"}, Items(f.ListBox_Grid))
        Clipboard.Clear()
        Click(f.Button_Copy_Listbox_Grid_To_Clipboard)
        Assert.Equal("b       |2" & Environment.NewLine & "a       |1", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub Search_within_this_list_saves_the_grid_and_sends_the_File_tab_to_it()
        Dim f = GridForm("within")
        f.TabControl1.SelectedIndex = 1
        Click(f.Button_File)
        Assert.Equal("C:\FileFilter\%FF%\FilterResults.txt", f.ComboBox_File_To_Search.Text)
        Assert.Equal(0, f.TabControl1.SelectedIndex)
        Assert.Equal({"id,name,qty", "3,pear,7", "1,apple,5", "2,fig,9"}, File.ReadAllLines(SessionFile(f, "FilterResults.txt")))
    End Sub

    <Fact>
    Public Sub Refresh_columns_with_a_new_column_waits_for_its_header_and_adds_it()
        Dim f = GridForm("addcol")
        f.CheckBox_Filter_Add_Column.Checked = True
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   f.TextBox_New_Column_Header.Text = "price"
                                   Click(f.Button_Add_New_Column_Header)
                               End Sub
        timer.Start()
        Click(f.Button_Refresh)
        Assert.Equal({"id,name,qty,price", "3,pear,7,", "1,apple,5,", "2,fig,9,"}, File.ReadAllLines(SessionFile(f, "FilterResults.txt")))
        Assert.False(f.CheckBox_Filter_Add_Column.Checked)
    End Sub

#End Region

End Class
