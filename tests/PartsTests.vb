Imports WindowsApplication1.My

''' <summary>The scratch pad: opened from the menu, fed by result lines and copies, its notes kept with the settings.</summary>
Public Class ScratchPadTests

    ''' <summary>
    ''' Uses the My.Forms default instance: the tests set that property to Nothing to drop the pad,
    ''' and the next read creates a fresh one.
    ''' </summary>
    Private Shared Function Pad() As Form_ScratchPad
        Return MyProject.Forms.Form_ScratchPad
    End Function

    <Fact>
    Public Sub Menu_item_opens_the_pad_with_the_clipboard_text()
        Dim f = NewForm()
        Try
            ' This is the text the pad's current-clipboard box should show once the menu opens it.
            Clipboard.SetText("from the clipboard")
            Click(f.ScratchPadToolStripMenuItem)
            Assert.True(Pad().Visible)
            Assert.Equal("from the clipboard", Pad().TextBox_CurrentClipboard.Text)
            Assert.Equal(FormWindowState.Normal, Pad().WindowState)
            ' The label is expected to name the pad's window state.
            Assert.Equal("Normal", Pad().Label_ScratchPadSize.Text)

            ' Closed by the user, the pad is only hidden; the menu shows it again with the new clipboard text.
            Dim opened = Pad()
            ' Closing hides the pad instead of disposing it; the instance is kept to show that the
            ' menu reuses it.
            opened.Close()
            Assert.False(opened.Visible)
            Clipboard.SetText("copied later")
            Click(f.ScratchPadToolStripMenuItem)
            ' Assert.Same proves the menu showed the hidden instance again rather than building a
            ' new one.
            Assert.Same(opened, Pad())
            Assert.True(opened.Visible)
            Assert.Equal("copied later", opened.TextBox_CurrentClipboard.Text)
        Finally
            ' Dropping the default instance lets the next test start with an empty pad.
            MyProject.Forms.Form_ScratchPad = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub A_result_line_click_and_the_two_copy_buttons_add_to_the_pad()
        Dim f = NewForm()
        Try
            ' Starts from a fresh pad so the expected lines cannot pick up text left by another
            ' test.
            MyProject.Forms.Form_ScratchPad = Nothing
            f.ListBox_Results.Items.AddRange({"first match", "second match"})
            f.ListBox_Results.SelectedIndex = 1
            ' A single click on the list box adds the selected line, index 1 here, to the pad.
            Click(f.ListBox_Results)
            Assert.Equal("second match", Pad().RichTextBox_ScratchPad.Text)

            ' Copying the results appends every result line in list order after the line already
            ' added.
            Click(f.Button_Copy_Results_To_Clipboard)
            ' The first grid line is a header; the expected pad lines hold only the data line, so
            ' the header is not copied.
            f.ListBox_Grid.Items.AddRange({"Column 0|Column 1", "a       |b"})
            Click(f.Button_Copy_Listbox_Grid_To_Clipboard)
            Assert.Equal({"second match", "first match", "second match", "a       |b"}, Pad().RichTextBox_ScratchPad.Lines)
            ' The caret sits at the start of the last entry added.
            Assert.Equal(Pad().RichTextBox_ScratchPad.Text.LastIndexOf("a "), Pad().RichTextBox_ScratchPad.SelectionStart)
        Finally
            MyProject.Forms.Form_ScratchPad = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Notes_and_titles_are_saved_with_the_settings_and_loaded_at_the_next_start()
        Dim f = NewForm()
        Dim data = "C:\FileFilter\Data\"
        ' Keeps the existing Combobox.dat text, or Nothing when there is no such file, so the
        ' Finally block can put things back as they were.
        Dim before = If(File.Exists(data & "Combobox.dat"), File.ReadAllText(data & "Combobox.dat"), Nothing)
        Try
            Clipboard.SetText("clip")
            Click(f.ScratchPadToolStripMenuItem)
            Pad().RichTextBox_ScratchPadOutput.Text = "output text"
            Pad().TextBox_TitleNote1.Text = "Shopping"
            Pad().RichTextBox_Note1.Text = "milk" & vbLf & "bread"
            Pad().TextBox_TitleNote8.Text = "Last"
            Pad().RichTextBox_Note8.Text = "eighth note"
            ' Closing only hides the pad, so its texts are still there for Save_Settings to write.
            Pad().Close()
            Run(f, "Save_Settings")
            ' Each title and each note goes to its own file, named by kind and number.
            Assert.Equal("Shopping", File.ReadAllText(data & "TitleNote1.dat"))
            Assert.Equal("eighth note", File.ReadAllText(data & "TextNote8.dat"))
            Assert.True(File.Exists(data & "Combobox.dat"))

            MyProject.Forms.Form_ScratchPad = Nothing
            ' A blank note on the fresh pad shows that the values checked below come from the
            ' files, loaded when the next form is created.
            Assert.Equal("", Pad().RichTextBox_Note1.Text)
            NewForm()
            Assert.Equal("output text", Pad().RichTextBox_ScratchPadOutput.Text)
            Assert.Equal("Shopping", Pad().TextBox_TitleNote1.Text)
            Assert.Equal({"milk", "bread"}, Pad().RichTextBox_Note1.Lines)
            Assert.Equal("Last", Pad().TextBox_TitleNote8.Text)
            Assert.Equal("eighth note", Pad().RichTextBox_Note8.Text)
        Finally
            MyProject.Forms.Form_ScratchPad = Nothing
            ' Deletes TextOutput plus TextNote1 to TextNote8 and TitleNote1 to TitleNote8,
            ' seventeen files in all, whether or not the test wrote each one.
            For Each name In {"TextOutput"}.Concat(Enumerable.Range(1, 8).SelectMany(Function(i) {"TextNote" & i, "TitleNote" & i}))
                If File.Exists(data & name & ".dat") Then File.Delete(data & name & ".dat")
            Next
            ' Deletes Combobox.dat if it did not exist before, or writes its earlier text back.
            If before Is Nothing Then File.Delete(data & "Combobox.dat") Else File.WriteAllText(data & "Combobox.dat", before)
        End Try
    End Sub

    ''' <summary>The test assembly's entry, started by A_first_run_saves_its_settings_at_exit: a form with no settings file yet exits as the program does.</summary>
    Public Shared Sub Main()
        Dim f = NewForm()
        ' An entry in the find list gives the saved Combobox.dat a line to check for.
        f.ComboBox_List_To_Find.Items.Add("first run")
        Pad().RichTextBox_Note1.Text = "first note"
        ' Form1_Load sets the last-used date that FFExit stores.
        SetField(f, "gv_DateLastUsed", Date.Now.ToString())
        ' Runs the program's exit routine, which the parent test expects to save the settings and
        ' end the process with code 0.
        Run(f, "FFExit")
    End Sub

    <Fact>
    Public Sub A_first_run_saves_its_settings_at_exit()
        ' Starts this test assembly as its own process, entering through Main above, so the exit
        ' routine can end that process without ending the test run.
        Using child = Process.Start(New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FileFilter.Tests.exe")) With {.UseShellExecute = False})
            child.WaitForExit()
            Assert.Equal(0, child.ExitCode)
            ' The child's files are expected under a temp folder named with its process id; each
            ' checked path joins the Windows-style path onto that folder.
            Dim folder = Path.Combine(Path.GetTempPath(), "filefilter-tests-" & child.Id)
            ' Each line of Combobox.dat pairs a control's name with one of its entries, separated
            ' by "|".
            Assert.Contains("ComboBox_List_To_Find|first run", File.ReadAllLines(Path.Combine(folder, "C:\FileFilter\Data\Combobox.dat")))
            Assert.Equal("first note", File.ReadAllText(Path.Combine(folder, "C:\FileFilter\Data\TextNote1.dat")))
            ' Removing the child's folder keeps later runs from finding its files.
            Directory.Delete(folder, True)
        End Using
    End Sub

End Class

''' <summary>Zip file and Unzip file on the Move/email tab, through the Shell32 stand-in.</summary>
<Trait("Paths", "IoMap")>
Public Class ZipTests

    ''' <summary>
    ''' Maps each entry's full name to its text; a folder entry's name ends in "/" and reads as
    ''' empty, and a repeated entry name would make ToDictionary throw.
    ''' </summary>
    Private Shared Function Entries(ByVal zip As String) As Dictionary(Of String, String)
        Using archive = Compression.ZipFile.OpenRead(zip)
            Return archive.Entries.ToDictionary(Function(e) e.FullName, Function(e) New StreamReader(e.Open()).ReadToEnd())
        End Using
    End Function

    <Fact>
    Public Sub Zip_file_puts_a_file_or_the_files_of_a_folder_into_the_archive()
        Dim work = UserFolder("zip")
        ' The empty sub folder checks that a folder with no files still lands in the archive.
        Directory.CreateDirectory(work & "\docs\empty")
        File.WriteAllText(work & "\one.txt", "one")
        File.WriteAllText(work & "\docs\a.txt", "alpha")
        File.WriteAllText(work & "\docs\b.txt", "beta")

        Dim f = NewForm()
        f.ComboBox_Source_File.Text = work & "\one.txt"
        ' The destination has no extension; the check below expects ".zip" to be added to it.
        f.ComboBox_Destination_File.Text = work & "\out\single"
        Click(f.Button_Zip)
        ' A single file is stored under its bare name, without any of its folders.
        Assert.Equal(New Dictionary(Of String, String) From {{"one.txt", "one"}}, Entries(work & "\out\single.zip"))

        f.ComboBox_Source_File.Text = work & "\docs"
        ' Zipping a folder stores entries relative to that folder, with no "docs/" prefix.
        f.ComboBox_Destination_File.Text = work & "\out\docs.zip"
        Click(f.Button_Zip)
        ' An empty sub folder is an entry of its own, so the archive's count reaches the folder's.
        Assert.Equal(New Dictionary(Of String, String) From {{"a.txt", "alpha"}, {"b.txt", "beta"}, {"empty/", ""}}, Entries(work & "\out\docs.zip"))
        Assert.True(Shown(f.Button_Zip))
    End Sub

    <Fact>
    Public Sub Unzip_file_brings_the_files_back_and_removes_the_archive_when_asked()
        Dim work = UserFolder("unzip")
        Directory.CreateDirectory(work & "\docs\empty")
        File.WriteAllText(work & "\docs\a.txt", "alpha")
        File.WriteAllText(work & "\docs\b.txt", "beta")
        Dim f = NewForm()
        f.ComboBox_Source_File.Text = work & "\docs"
        f.ComboBox_Destination_File.Text = work & "\docs.zip"
        ' The archive comes from the form's own Zip, so unzipping restores exactly what Zip
        ' stored.
        Click(f.Button_Zip)

        f.ComboBox_Source_File.Text = work & "\docs.zip"
        f.ComboBox_Destination_File.Text = work & "\kept"
        Click(f.Button_Unzip)
        Assert.Equal("alpha", File.ReadAllText(work & "\kept\a.txt"))
        Assert.Equal("beta", File.ReadAllText(work & "\kept\b.txt"))
        ' The empty folder entry comes back as an empty folder.
        Assert.True(Directory.Exists(work & "\kept\empty"))
        ' With Delete source unticked the archive stays after extraction.
        Assert.True(File.Exists(work & "\docs.zip"))

        f.CheckBox_Delete_Source_File.Checked = True
        f.ComboBox_Destination_File.Text = work & "\moved"
        Click(f.Button_Unzip)
        Assert.Equal("alpha", File.ReadAllText(work & "\moved\a.txt"))
        Assert.Equal("beta", File.ReadAllText(work & "\moved\b.txt"))
        ' With Delete source ticked the archive is removed once its files are out.
        Assert.False(File.Exists(work & "\docs.zip"))
    End Sub

    <Fact>
    Public Sub Unzip_file_keeps_the_archive_when_nothing_was_extracted()
        Dim work = UserFolder("unzipkept")
        File.WriteAllText(work & "\a.txt", "alpha")
        ' Built directly with the zip library, so this archive does not depend on the form's Zip.
        Using archive = Compression.ZipFile.Open(work & "\new.zip", Compression.ZipArchiveMode.Create)
            Compression.ZipFileExtensions.CreateEntryFromFile(archive, work & "\a.txt", "a.txt")
        End Using
        ' A text file with a .zip name, which cannot be opened as an archive.
        File.WriteAllText(work & "\bad.zip", "not an archive")
        Dim f = NewForm()
        f.CheckBox_Delete_Source_File.Checked = True
        ' A damaged archive.
        f.ComboBox_Source_File.Text = work & "\bad.zip"
        f.ComboBox_Destination_File.Text = work & "\out"
        Click(f.Button_Unzip)
        ' Extraction failed, so the archive stays even though Delete source is ticked.
        Assert.True(File.Exists(work & "\bad.zip"))
        ' An archive younger than the age limit.
        f.NumericUpDown_Email_Hours.Value = 1
        f.ComboBox_Source_File.Text = work & "\new.zip"
        Click(f.Button_Unzip)
        Assert.False(File.Exists(work & "\out\a.txt"))
        Assert.True(File.Exists(work & "\new.zip"))
        ' Two hours old now, so the next click extracts it and, with Delete source ticked, removes
        ' it.
        File.SetLastWriteTime(work & "\new.zip", Date.Now.AddHours(-2))
        Click(f.Button_Unzip)
        Assert.Equal("alpha", File.ReadAllText(work & "\out\a.txt"))
        Assert.False(File.Exists(work & "\new.zip"))
    End Sub

    <Fact>
    Public Sub Zip_file_needs_both_the_age_and_the_minimum_size()
        Dim work = UserFolder("zipage")
        File.WriteAllText(work & "\new.txt", "twenty-nine bytes of content.")
        Dim f = NewForm()
        ' The file is 29 bytes, above the minimum of 10, so only its age keeps the first click
        ' from zipping it.
        f.NumericUpDown_Email_Hours.Value = 1
        f.NumericUpDown_Minimum_Byte_Size.Value = 10
        f.ComboBox_Source_File.Text = work & "\new.txt"
        f.ComboBox_Destination_File.Text = work & "\new.zip"
        Click(f.Button_Zip)
        Assert.False(File.Exists(work & "\new.zip"))
        File.SetLastWriteTime(work & "\new.txt", Date.Now.AddHours(-2))
        Click(f.Button_Zip)
        Assert.Equal(New Dictionary(Of String, String) From {{"new.txt", "twenty-nine bytes of content."}}, Entries(work & "\new.zip"))
    End Sub

End Class

''' <summary>The File tab's ISBN10, ISBN13 and Remove non numeric buttons, on the phrase and on a list file.</summary>
Public Class IsbnTests

    ''' <summary>
    ''' Puts the phrase into the find box, clicks the button and returns what the box then holds;
    ''' with phrase mode on the button rewrites the box in place.
    ''' </summary>
    Private Shared Function Convert(ByVal f As Form1, ByVal button As Button, ByVal phrase As String) As String
        f.ComboBox_List_To_Find.Text = phrase
        Click(button)
        Return f.ComboBox_List_To_Find.Text
    End Function

    <Fact>
    Public Sub The_buttons_convert_the_phrase_in_the_box_and_leave_other_text_alone()
        Dim f = NewForm()
        ' Phrase mode makes the buttons act on the box's text instead of a list file it names.
        f.CheckBox_Search_For_Phrase.Checked = True
        ' Hyphens go, 978 is prefixed and a new check digit is worked out: for 978030640615 the
        ' weighted sum with weights 1 and 3 in turn is 93, and 10 minus 3 gives 7.
        Assert.Equal("9780306406157", Convert(f, f.Button_ISBN13, "0-306-40615-2"))
        ' A lowercase x as the ten-digit check character is accepted.
        Assert.Equal("9780804429573", Convert(f, f.Button_ISBN13, "080442957x"))
        ' Text that is not an ISBN is left exactly as typed.
        Assert.Equal("not an isbn", Convert(f, f.Button_ISBN13, "not an isbn"))

        ' Drops 978 and recomputes the check: 030640615 with weights 10 down to 2 sums to 130,
        ' which leaves 9 after dividing by 11, and 11 minus 9 gives 2.
        Assert.Equal("0306406152", Convert(f, f.Button_ISBN10, "978-0-306-40615-7"))
        ' A check value of 10 is written as an uppercase X.
        Assert.Equal("080442957X", Convert(f, f.Button_ISBN10, "9780804429573"))
        ' A 979 number has no ten-digit form, so it is left as it was.
        Assert.Equal("9790306406156", Convert(f, f.Button_ISBN10, "9790306406156"))

        ' Every character that is not a digit is removed, letters and separators alike.
        Assert.Equal("1234", Convert(f, f.Button_Non_Numeric, "ab-12 3/4x"))
    End Sub

    <Fact>
    Public Sub The_buttons_convert_a_list_file_into_NewSearchList()
        Dim f = NewForm()
        ' With phrase mode off the box names a list file, and each line of that file is converted.
        f.CheckBox_Search_For_Phrase.Checked = False
        Dim list = SessionFile(f, "isbns.txt")
        ' The blank line should vanish from the result, while the line that is not an ISBN is kept
        ' as written.
        File.WriteAllLines(list, {"0-306-40615-2", "", "080442957X", "title only"})
        Dim converted = Function(button As Button) As String()
                            Click(button)
                            ' After each button the box shows the new list's path with %FF% as
                            ' written; the lines are read from the session folder's copy.
                            Assert.Equal("C:\FileFilter\%FF%\NewSearchList.txt", f.ComboBox_List_To_Find.Text)
                            Return File.ReadAllLines(SessionFile(f, "NewSearchList.txt"))
                        End Function

        f.ComboBox_List_To_Find.Text = list
        Assert.Equal({"9780306406157", "9780804429573", "title only"}, converted(f.Button_ISBN13))
        ' The box now names the new list, so the next button converts it in turn.
        Assert.Equal({"0306406152", "080442957X", "title only"}, converted(f.Button_ISBN10))
        ' The X check character loses its place to the filter, and "title only" has no digits at
        ' all, so that line goes too.
        Assert.Equal({"0306406152", "080442957"}, converted(f.Button_Non_Numeric))
    End Sub

End Class

''' <summary>Filter column on the Filter tab: refused by the trial's button, run as the macro player runs it.</summary>
Public Class FilterColumnTests

    ''' <summary>
    ''' Four lines of five columns; A1 appears on the first and last line for the duplicate tests,
    ''' and column 3 mixes hyphenated, plain and non-ISBN values.
    ''' </summary>
    Private Shared ReadOnly Data As String() = {"A1,apple,10,0-306-40615-2,8", "B2,banana,25,080442957X,30", "C3,cherry,5,no isbn,5", "A1,date,7,9780306406157,1"}

    ' Loads the data file on the Filter tab as the Grid's refresh button does, ticks all columns
    ' but the last, sets the options and runs Filter column.
    Private Shared Function Filtered(ByVal column As Integer, ByVal options As Action(Of Form1), Optional ByRef form As Form1 = Nothing, Optional ByVal lines As String() = Nothing) As String()
        Dim f = NewForm()
        ' Handing the form back through the ByRef parameter lets callers inspect its labels and
        ' lists after the run.
        form = f
        Dim source = SessionFile(f, "data.csv")
        File.WriteAllLines(source, If(lines, Data))
        f.ComboBox_File_Name.Text = source
        f.CheckBox_Comma.Checked = True
        ' Refresh loads the file into the grid, whose first row holds one tick box per column.
        Click(f.Button_Refresh_Listbox_Grid)
        ' Cell index matches column index, so this unticks column 4, the last of the five.
        f.DataGridView_Results.Rows(0).Cells(4).Value = False
        f.NumericUpDown_Column_To_Work_On.Value = column
        options(f)
        ' Runs the handler directly, which bypasses the refusal the trial's button gives in the
        ' test below.
        Run(f, "Filter_Column_Click")
        Return File.ReadAllLines(SessionFile(f, "FilterResults.txt"))
    End Function

    Private Shared Function Column(ByVal lines As String(), ByVal index As Integer) As String()
        ' Each line must have a field at the index, or Split's array is indexed past its end.
        Return lines.Select(Function(l) l.Split(","c)(index)).ToArray()
    End Function

    Private Shared Sub Where(ByVal f As Form1, ByVal op As String, ByVal value As String, ByVal removeNonMatches As Boolean)
        f.CheckBox_Compare_Where.Checked = True
        f.ComboBox_Compare_Where.Text = op
        f.TextBox_Compare_Where_Value.Text = value
        f.CheckBox_Remove_Non_Matches.Checked = removeNonMatches
    End Sub

    <Fact>
    Public Sub The_trial_refuses_the_Filter_column_button()
        Dim f = NewForm()
        Dim source = SessionFile(f, "data.csv")
        File.WriteAllLines(source, Data)
        f.ComboBox_File_Name.Text = source
        f.CheckBox_Comma.Checked = True
        Click(f.Button_Refresh_Listbox_Grid)
        ' Answering No to the refusal; exactly one message is expected, and no output file may
        ' appear.
        Dim shown = Answering(DialogResult.No, Sub() Click(f.Button_Filter_Column))
        Assert.Equal(1, shown.Count)
        Assert.StartsWith("Facility not activated: The filtering facility is not available", shown(0))
        Assert.False(File.Exists(SessionFile(f, "FilterResults.txt")))
    End Sub

    <Fact>
    Public Sub Every_ticked_column_is_written_past_an_unticked_one()
        ' Columns 1 and 4 are unticked, so each output line holds columns 0, 2 and 3.
        Assert.Equal({"A1,10,0-306-40615-2", "B2,25,080442957X", "C3,5,no isbn", "A1,7,9780306406157"}, Filtered(0, Sub(f) f.DataGridView_Results.Rows(0).Cells(1).Value = False))
    End Sub

    <Fact>
    Public Sub Where_value_keeps_the_matching_lines_and_drops_the_others()
        ' Prices 10 and 25 pass "> 8", so those two lines are kept and 5 and 7 are dropped.
        Assert.Equal({"A1,apple,10,0-306-40615-2", "B2,banana,25,080442957X"}, Filtered(2, Sub(f) Where(f, ">", "8", True)))
        ' With Remove non-matches off, every line is written whether or not it matches.
        Assert.Equal({"10", "25", "5", "7"}, Column(Filtered(2, Sub(f) Where(f, ">", "8", False)), 2))
        Assert.Equal({"5", "7"}, Column(Filtered(2, Sub(f) Where(f, "<=", "7", True)), 2))
        Assert.Equal({"10", "25"}, Column(Filtered(2, Sub(f) Where(f, ">=", "10", True)), 2))
        Assert.Equal({"25"}, Column(Filtered(2, Sub(f) Where(f, "=", "25", True)), 2))
        Assert.Equal({"B2", "C3"}, Column(Filtered(0, Sub(f) Where(f, "<>", "A1", True)), 0))
        ' "<" compares as text here, and both A1 values sort before "B".
        Assert.Equal({"A1", "A1"}, Column(Filtered(0, Sub(f) Where(f, "<", "B", True)), 0))
        Assert.Equal({"banana"}, Column(Filtered(1, Sub(f) Where(f, "Begins", "ba", True)), 1))
        Assert.Equal({"cherry"}, Column(Filtered(1, Sub(f) Where(f, "Contains", "err", True)), 1))
        ' "Or a value": the left side from column 2 (the price) and the right side from column 4 of each line.
        Assert.Equal({"apple", "banana"}, Column(Filtered(1, Sub(f)
                                                             Where(f, ">", "8", True)
                                                             f.TextBox_Column1.Text = "2"
                                                         End Sub), 1))
        ' Each line compares column 2 against its own column 4: 10 > 8 and 7 > 1 pass, while 25 >
        ' 30 and 5 > 5 fail, leaving apple and date.
        Assert.Equal({"apple", "date"}, Column(Filtered(1, Sub(f)
                                                          Where(f, ">", "", True)
                                                          f.TextBox_Column1.Text = "2"
                                                          f.TextBox_Column2.Text = "4"
                                                      End Sub), 1))
        ' A dropped line does not drop the next one when that line's first column is unticked.
        Assert.Equal({"banana,25,080442957X"}, Filtered(2, Sub(f)
                                                                Where(f, ">", "8", True)
                                                                f.DataGridView_Results.Rows(0).Cells(0).Value = False
                                                            End Sub, Nothing, {Data(2), Data(1)}))
    End Sub

    <Fact>
    Public Sub Change_to_and_Replace_rewrite_the_column()
        ' With no Where condition, every value in the column is changed.
        Assert.Equal({"fruit", "fruit", "fruit", "fruit"}, Column(Filtered(1, Sub(f)
                                                                                 f.CheckBox_Change_To.Checked = True
                                                                                 f.TextBox_Change_To.Text = "fruit"
                                                                             End Sub), 1))
        ' With Where "= banana" and non-matches kept, only the matching line's value changes.
        Assert.Equal({"apple", "big", "cherry", "date"}, Column(Filtered(1, Sub(f)
                                                                               Where(f, "=", "banana", False)
                                                                               f.CheckBox_Change_To.Checked = True
                                                                               f.TextBox_Change_To.Text = "big"
                                                                           End Sub), 1))
        ' Change to the value of column 0 of the same line.
        Assert.Equal({"A1", "B2", "C3", "A1"}, Column(Filtered(1, Sub(f)
                                                                     f.CheckBox_Change_To.Checked = True
                                                                     f.TextBox_Column3.Text = "0"
                                                                 End Sub), 1))
        Dim form As Form1 = Nothing
        ' Replace swaps every "an" in the value for the Change-to text: banana becomes bANANa, and
        ' values without "an" stay as they are.
        Assert.Equal({"apple", "bANANa", "cherry", "date"}, Column(Filtered(1, Sub(f)
                                                                                  Where(f, "Replace", "an", False)
                                                                                  form = f
                                                                                  f.TextBox_Change_To.Text = "AN"
                                                                              End Sub), 1))
        ' The options never ticked Change to, so choosing Replace is expected to tick it on the
        ' form.
        Assert.True(form.CheckBox_Change_To.Checked)
    End Sub

    <Fact>
    Public Sub Trim_Pad_and_Append_shape_the_column()
        Dim trim = Function(side As String) Column(Filtered(1, Sub(f)
                                                                  f.CheckBox_Trim.Checked = True
                                                                  f.ComboBox_Trim.Text = side
                                                                  f.NumericUpDown_Trim.Value = 4
                                                              End Sub), 1)
        ' Left removes four characters from the start; "date" has only four, and is left unchanged
        ' rather than emptied.
        Assert.Equal({"e", "na", "ry", "date"}, trim("Left"))
        Assert.Equal({"a", "ba", "ch", "date"}, trim("Right"))
        ' Keep L keeps the first four characters and Keep R the last four; a value of four or
        ' fewer is kept whole.
        Assert.Equal({"appl", "bana", "cher", "date"}, trim("Keep L"))
        Assert.Equal({"pple", "nana", "erry", "date"}, trim("Keep R"))

        ' Padding reuses the trim side and count: left-padding to width 4 with "0" turns 5 into
        ' 0005.
        Assert.Equal({"0010", "0025", "0005", "0007"}, Column(Filtered(2, Sub(f)
                                                                             f.CheckBox_Filter_Pad.Checked = True
                                                                             f.ComboBox_Trim.Text = "Left"
                                                                             f.NumericUpDown_Trim.Value = 4
                                                                             f.TextBox_Pad_Char.Text = "0"
                                                                         End Sub), 2))
        ' Right-padding to width 4 with "." turns 10 into "10.." and 5 into "5...".
        Assert.Equal({"10..", "25..", "5...", "7..."}, Column(Filtered(2, Sub(f)
                                                                             f.CheckBox_Filter_Pad.Checked = True
                                                                             f.ComboBox_Trim.Text = "Right"
                                                                             f.NumericUpDown_Trim.Value = 4
                                                                             f.TextBox_Pad_Char.Text = "."
                                                                         End Sub), 2))
        Assert.Equal({"<apple>", "<banana>", "<cherry>", "<date>"}, Column(Filtered(1, Sub(f)
                                                                                          f.CheckBox_Append_Left.Checked = True
                                                                                          f.TextBox_Append_Left.Text = "<"
                                                                                          f.CheckBox_Append_Right.Checked = True
                                                                                          f.TextBox_Append_Right.Text = ">"
                                                                                      End Sub), 1))
    End Sub

    <Fact>
    Public Sub ISBN_and_Remove_non_numeric_convert_the_column()
        ' Ten-digit values become 978 numbers; "no isbn" and the value already 13 digits long stay
        ' as they are.
        Assert.Equal({"9780306406157", "9780804429573", "no isbn", "9780306406157"}, Column(Filtered(3, Sub(f) f.CheckBox_Convert_To_ISBN13.Checked = True), 3))
        ' Hyphenation writes 978, the nine middle digits and the check digit as three groups,
        ' whatever the original grouping; the value that was already 13 digits stays plain.
        Assert.Equal({"978-030640615-7", "978-080442957-3", "no isbn", "9780306406157"}, Column(Filtered(3, Sub(f)
                                                                                                                f.CheckBox_Convert_To_ISBN13.Checked = True
                                                                                                                f.CheckBox_Hyphenate.Checked = True
                                                                                                            End Sub), 3))
        ' Ten-digit values keep their original form, hyphens included, while the 978 value becomes
        ' 0306406152.
        Assert.Equal({"0-306-40615-2", "080442957X", "no isbn", "0306406152"}, Column(Filtered(3, Sub(f) f.CheckBox_Convert_To_ISBN10.Checked = True), 3))
        ' "no isbn" has no digits and becomes empty; the X check character is dropped.
        Assert.Equal({"0306406152", "080442957", "", "9780306406157"}, Column(Filtered(3, Sub(f) f.CheckBox_Remove_Non_Numeric_Chars.Checked = True), 3))
    End Sub

    <Fact>
    Public Sub Count_data_lists_each_value_and_Total_adds_the_column()
        Dim f As Form1 = Nothing
        Filtered(0, Sub(x)
                        x.CheckBox_CountData.Checked = True
                        x.ComboBox_CountDataBy.Text = "sort by data"
                    End Sub, f)
        ' Items are trimmed before comparison because the list pads them; a header line comes
        ' first and the total last.
        Assert.Equal({"Data = Count", "A1 = 2", "B2 = 1", "C3 = 1", "Total count = 4"}, f.ListBox_Results.Items.Cast(Of String).Select(Function(s) s.Trim()).ToArray())
        ' Count data is expected to bring the first tab to the front.
        Assert.Equal(0, f.TabControl1.SelectedIndex)

        ' Prices above 6 are 10, 25 and 7, and the total label shows their sum, 42.
        Filtered(2, Sub(x) Where(x, ">", "6", True), f)
        Assert.Equal("42", f.Label_FilterColTotalValue.Text)
    End Sub

    <Fact>
    Public Sub Count_data_keeps_the_hundredth_value_when_its_lists_grow()
        Dim f As Form1 = Nothing
        ' Builds 101 lines: v1 to v100, then v100 once more.
        Filtered(0, Sub(x) x.CheckBox_CountData.Checked = True, f, Enumerable.Range(1, 100).Concat({100}).Select(Function(i) "v" & i & ",a,b,c,d").ToArray())
        Dim rows = f.ListBox_Results.Items.Cast(Of String).Select(Function(s) s.Trim()).ToArray()
        ' One header, 100 distinct values and one total line make 102 rows.
        Assert.Equal(102, rows.Length)
        ' The value first seen at the hundredth place must still be counted twice.
        Assert.Contains("v100 = 2", rows)
        Assert.Equal("Total count = 101", rows.Last())
    End Sub

    <Fact>
    Public Sub Remove_duplicates_keeps_the_first_and_List_duplicates_shows_them()
        Dim f As Form1 = Nothing
        ' The second A1 line is dropped; kept lines come out whole, the unticked last column
        ' included.
        Assert.Equal({"A1,apple,10,0-306-40615-2,8", "B2,banana,25,080442957X,30", "C3,cherry,5,no isbn,5"}, Filtered(0, Sub(x) x.CheckBox_Remove_Duplicates.Checked = True, f))
        ' A blank key is a value like any other: a unique one is kept, a repeated one keeps its first row.
        Assert.Equal({"A1,pear,1,x,1", "B2,,2,x,1"}, Filtered(1, Sub(x) x.CheckBox_Remove_Duplicates.Checked = True, f, {"A1,pear,1,x,1", "B2,,2,x,1", "C3,pear,3,x,1", "D4,,4,x,1"}))
        Assert.Equal({"A1,pear,1,x,1", "B2,,2,x,1"}, Filtered(1, Sub(x) x.CheckBox_Remove_Duplicates.Checked = True, f, {"A1,pear,1,x,1", "B2,,2,x,1", "C3,pear,3,x,1"}))

        Filtered(0, Sub(x)
                        x.CheckBox_Remove_Duplicates.Checked = True
                        x.CheckBox_List_Duplicates.Checked = True
                        x.CheckBox_IncludeLineNumbers.Checked = True
                    End Sub, f)
        ' Listing duplicates shows every line of a repeated key, numbered from 1 in seven-digit
        ' brackets, both in the results list and in Duplicates.txt.
        Assert.Equal({"<0000001> A1,apple,10,0-306-40615-2,8", "<0000004> A1,date,7,9780306406157,1"}, f.ListBox_Results.Items.Cast(Of String).ToArray())
        Assert.Equal({"<0000001> A1,apple,10,0-306-40615-2,8", "<0000004> A1,date,7,9780306406157,1"}, File.ReadAllLines(SessionFile(f, "Duplicates.txt")))
        Assert.Equal("2", f.Label_Matches_Count.Text)
        Assert.Equal(0, f.TabControl1.SelectedIndex)
    End Sub

End Class
