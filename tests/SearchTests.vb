''' <summary>
''' Search (File tab) and the work on its results, through Form1's own buttons. The files searched
''' are written by each test; in the first pass their names are literal "C:\Work\..." names in the
''' working folder, in the MONO_IOMAP=all pass user folders named with "\".
''' </summary>
Public Class SearchTests

    Private Const Fruit As String = "one apple" & vbCrLf & "two pear" & vbCrLf & "three Apple pie" & vbCrLf

    ''' <summary>The result rows, without the line end each found line keeps.</summary>
    Private Shared Function Results(ByVal f As Form1) As String()
        Return Items(f.ListBox_Results)
    End Function

    ''' <summary>A file the test owns, named as a user names it: "C:\Work\name" (one file name in the working folder here).</summary>
    Private Shared Function UserFile(ByVal name As String, ByVal text As String) As String
        Dim p = "C:\Work\" & name
        File.WriteAllText(p, text)
        Return p
    End Function

    ''' <summary>A prepared form that has searched the file for the phrase.</summary>
    Private Shared Function Searched(ByVal file As String, ByVal phrase As String) As Form1
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = file
        f.ComboBox_List_To_Find.Text = phrase
        Click(f.Button_Search)
        Return f
    End Function

    Private Shared Sub Search(ByVal f As Form1, Optional ByVal phrase As String = Nothing)
        If phrase IsNot Nothing Then f.ComboBox_List_To_Find.Text = phrase
        Click(f.Button_Search)
    End Sub

    ''' <summary>A prepared form for the MONO_IOMAP=all pass, where the copy to the session folder (a C:\ path) is not reached.</summary>
    Private Shared Function IoMapForm() As Form1
        Dim f = NewForm()
        f.CheckBox_Use_Original_File.Checked = True
        Return f
    End Function

    ''' <summary>A folder named with "\" as the user names it to the program.</summary>
    Private Shared Function Win(ByVal folder As String) As String
        Return folder.Replace("/", "\")
    End Function

    Sub New()
        ' The files are written before NewForm, so the working folder is made current first.
        Environment.CurrentDirectory = WorkFolder
    End Sub

    ' ---------------------------------------------------------------- Search (File tab)

    <Fact>
    Public Sub Search_finds_a_phrase_in_one_file()
        Dim p = UserFile("phrase.txt", Fruit)
        Dim f = Searched(p, "apple")
        Assert.Equal({p, "one apple", "three Apple pie"}, Results(f))
        Assert.Equal("2", f.Label_Matches_Count.Text)
        Assert.Equal({"apple"}, File.ReadAllLines(SessionFile(f, "SearchList.txt")))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Search_with_a_list_file_in_a_folder_with_sub_folders_and_a_file_type()
        Dim root = NewFolder("listsearch")
        Directory.CreateDirectory(root & "/sub")
        File.WriteAllText(root & "/a.txt", Fruit)
        File.WriteAllText(root & "/b.log", "pear in a log" & vbCrLf)
        File.WriteAllText(root & "/sub/c.txt", "kiwi" & vbCrLf & "a pear" & vbCrLf)
        File.WriteAllText(root & "/terms.lst", "pear" & vbCrLf & "pie" & vbCrLf)
        Dim f = IoMapForm()
        f.CheckBox_Search_For_Phrase.Checked = False
        f.CheckBox_Search_Directory.Checked = True
        f.CheckBox_Search_Sub_Directories.Checked = True
        f.ComboBox_Search_File_Types.Text = "*.txt"
        f.ComboBox_File_To_Search.Text = Win(root) & "\"
        f.ComboBox_List_To_Find.Text = Win(root) & "\terms.lst"
        Click(f.Button_Search)
        Assert.Equal({root & "/a.txt", "two pear", "three Apple pie", "", root & "/sub/c.txt", "a pear"}, Results(f))
        Assert.Equal("3", f.Label_Matches_Count.Text)
        ' Without sub folders only the top folder's files of the type are searched.
        f.CheckBox_Search_Sub_Directories.Checked = False
        f.ComboBox_Search_File_Types.Text = "*.log#*.txt"
        Click(f.Button_Search)
        Assert.Equal({root & "/b.log", root & "/a.txt"}, Results(f).Where(Function(r) r.StartsWith("/")))
        Assert.Equal("3", f.Label_Matches_Count.Text)
        ' A date range (set through the pickers, which tick Use date) leaves out files made outside it.
        f.DateTimePicker_Start.Value = New Date(2000, 1, 1)
        f.DateTimePicker_End.Value = New Date(2000, 12, 31)
        Assert.True(f.CheckBox_Use_Date.Checked)
        Click(f.Button_Search)
        Assert.Empty(Results(f))
        ' A wildcard in the folder part makes it a search of the folders that fit.
        f.CheckBox_Use_Date.Checked = False
        f.CheckBox_Search_Directory.Checked = False
        File.WriteAllText(NewFolder("lists2") & "/a2.txt", "pear two" & vbCrLf)
        f.ComboBox_File_To_Search.Text = Win(root).Replace("listsearch", "lists*") & "\a*.txt"
        Click(f.Button_Search)
        Assert.Equal({root.Replace("listsearch", "lists2/a2.txt"), root & "/a.txt"}, Results(f).Where(Function(r) r.StartsWith("/")).OrderBy(Function(r) r))
        Assert.Equal("3", f.Label_Matches_Count.Text)
        Assert.False(f.CheckBox_Search_Directory.Checked)
    End Sub

    <Fact>
    Public Sub Case_sensitive_on_and_off()
        Dim p = UserFile("case.txt", "Apple" & vbCrLf & "apple" & vbCrLf & "APPLE" & vbCrLf)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        f.CheckBox_Case_Sensitive.Checked = True
        Search(f, "APPLE")
        Assert.Equal({p, "APPLE"}, Results(f))
        Assert.Equal("1", f.Label_Matches_Count.Text)
        f.CheckBox_Case_Sensitive.Checked = False
        Search(f)
        Assert.Equal({p, "Apple", "apple", "APPLE"}, Results(f))
        Assert.Equal("3", f.Label_Matches_Count.Text)
    End Sub

    <Fact>
    Public Sub Lines_before_and_after()
        Dim p = UserFile("lines.txt", "l1" & vbCrLf & "l2" & vbCrLf & "key one" & vbCrLf & "l4" & vbCrLf & "l5" & vbCrLf & "l6" & vbCrLf & "key two" & vbCrLf)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        f.NumericUpDown_Lines_Before.Value = 2
        f.NumericUpDown_Lines_After.Value = 1
        Search(f, "key")
        Assert.Equal({p, "l1", "l2", "key one", "l4", "l5", "l6", "key two"}, Results(f))
        Assert.Equal("2", f.Label_Matches_Count.Text)
        ' Indent marks the lines before and after the found line.
        f.CheckBox_Indent.Checked = True
        f.NumericUpDown_Lines_Before.Value = 1
        Search(f, "key one")
        Assert.Equal({p, " <B> l2", "key one", " <A> l4"}, Results(f))
        ' The last line is a line after too when no line end follows it.
        File.WriteAllText(p, "l1" & vbCrLf & "key one" & vbCrLf & "last")
        Search(f)
        Assert.Equal({p, " <B> l1", "key one", " <A> last"}, Results(f))
    End Sub

    <Fact>
    Public Sub Record_start_and_end()
        Dim p = UserFile("records.txt", "BEGIN 1" & vbCrLf & "name bob" & vbCrLf & "END" & vbCrLf &
                                         "BEGIN 2" & vbCrLf & "name jim" & vbCrLf & "age 4" & vbCrLf & "END" & vbCrLf)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        f.ComboBox_Start_Of_Record.Text = "begin"
        f.ComboBox_End_Of_Record.Text = "end"
        Search(f, "jim")
        Assert.Equal({p, "BEGIN 2", "name jim", "age 4", "END"}, Results(f))
        f.CheckBox_RecStart_RecEnd_Labels.Checked = True
        Search(f, "bob")
        Assert.Equal({p, "<RECORD START>", "BEGIN 1", "name bob", "END", "<RECORD END>"}, Results(f))
        ' Only a start marker: the record ends at the next line holding the term.
        f.ComboBox_End_Of_Record.Text = ""
        f.CheckBox_RecStart_RecEnd_Labels.Checked = False
        Search(f, "age")
        Assert.Equal({p, "BEGIN 2", "name jim", "age 4"}, Results(f))
        ' A marker may hold %...% date tokens; the box keeps what was typed.
        File.AppendAllText(p, "LOG " & Date.Now.Year & vbCrLf & "name kim" & vbCrLf & "END" & vbCrLf)
        f.ComboBox_Start_Of_Record.Text = "log %YYYY%"
        f.ComboBox_End_Of_Record.Text = "end"
        Search(f, "kim")
        Assert.Equal({p, "LOG " & Date.Now.Year, "name kim", "END"}, Results(f))
        Assert.Equal("log %YYYY%", f.ComboBox_Start_Of_Record.Text)
        ' A case-sensitive search finds a start marker written in lower case.
        Dim q = UserFile("records2.txt", "head" & vbCrLf & "begin 1" & vbCrLf & "name bob" & vbCrLf & "end" & vbCrLf)
        f.ComboBox_File_To_Search.Text = q
        f.ComboBox_Start_Of_Record.Text = "begin"
        f.CheckBox_Case_Sensitive.Checked = True
        Search(f, "bob")
        Assert.Equal({q, "begin 1", "name bob", "end"}, Results(f))
    End Sub

    <Fact>
    Public Sub Records_with_lines_before()
        Dim p = UserFile("records3.txt", "l1" & vbCrLf & "l2" & vbCrLf & "a key" & vbCrLf & "b" & vbCrLf & "END" & vbCrLf)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        ' Only an end marker: the record starts at the found line, and the line before it comes once.
        ' (Typing a marker sets the lines before to 0, so they are set after it.)
        f.ComboBox_End_Of_Record.Text = "end"
        f.NumericUpDown_Lines_Before.Value = 1
        Search(f, "key")
        Assert.Equal({p, "l2", "a key", "b", "END"}, Results(f))
        ' A record that starts on the last line, with no line end after it, is that line.
        Dim q = UserFile("records4.txt", "aa" & vbCrLf & "bb" & vbCrLf & "BEGIN key")
        f.ComboBox_File_To_Search.Text = q
        f.ComboBox_Start_Of_Record.Text = "begin"
        f.NumericUpDown_Lines_Before.Value = 1
        Search(f)
        Assert.Equal({q, "bb", "BEGIN key"}, Results(f))
        ' The line before a record that starts at a line start comes whole.
        File.WriteAllText(q, "aa" & vbCrLf & "bb" & vbCrLf & "BEGIN" & vbCrLf & "key" & vbCrLf & "END" & vbCrLf)
        Search(f)
        Assert.Equal({q, "bb", "BEGIN", "key", "END"}, Results(f))
    End Sub

    <Fact>
    Public Sub Display_file_name_found_and_not_found()
        Dim p = UserFile("display.txt", Fruit)
        Dim list = UserFile("display.lst", "pear" & vbCrLf & "kiwi" & vbCrLf)
        Dim f = NewForm()
        f.CheckBox_Search_For_Phrase.Checked = False
        f.ComboBox_File_To_Search.Text = p
        f.CheckBox_Include_Not_Found.Checked = True
        f.CheckBox_Display_Item_Found.Checked = True
        Search(f, list)
        Assert.Equal({p, "pear,<Found>", "two pear", "kiwi,<Not Found>"}, Results(f))
        Assert.True(Shown(f.CheckBox_Display_Not_Found))
        f.CheckBox_Display_Not_Found.Checked = True
        f.CheckBox_Display_Found.Checked = True
        Search(f)
        Assert.Equal({"<Found>", "two pear", "<Not Found>"}, Results(f))
        f.CheckBox_Display_File_Name.Checked = True
        f.CheckBox_Display_File_Updated_Date.Checked = True
        Search(f)
        Assert.Equal("Updated: " & File.GetLastWriteTime(p).ToString(), Results(f)(0))
        Assert.Equal(p, Results(f)(1))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub The_trial_stops_a_folder_search_past_its_line_limit()
        Dim root = NewFolder("limit")
        For Each n In {"a", "b", "c"}
            File.WriteAllText(root & "/" & n & ".txt", String.Concat(Enumerable.Repeat("apple" & vbCrLf, 60)))
        Next
        Dim f = IoMapForm()
        f.CheckBox_Search_Directory.Checked = True
        f.ComboBox_File_To_Search.Text = Win(root) & "\"
        Dim shown = Answering(DialogResult.No, Sub() Search(f, "apple"))
        Assert.Contains("Unlicensed limit reached", Assert.Single(shown))
        Assert.Equal("120", f.Label_Matches_Count.Text)
        Assert.False(GetField(f, "gv_LineLimitReached"))
    End Sub

    <Fact>
    Public Sub Criteria_the_code_rejects()
        Dim p = UserFile("rejects.txt", Fruit)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = "C:\Work\missing.txt"
        f.ComboBox_List_To_Find.Text = "apple"
        Dim shown = Answering(DialogResult.OK, Sub() Click(f.Button_Search))
        Assert.Contains("Search criteria is incorrect", Assert.Single(shown))
        ' A list search needs its list file.
        f.ComboBox_File_To_Search.Text = p
        f.CheckBox_Search_For_Phrase.Checked = False
        f.ComboBox_List_To_Find.Text = "C:\Work\missing.lst"
        shown = Answering(DialogResult.OK, Sub() Click(f.Button_Search))
        Assert.Contains("Search criteria is incorrect", Assert.Single(shown))
        Assert.Empty(Results(f))
        ' Unattended macro play asks nothing.
        SetField(f, "gv_Automated_Macro_Play", True)
        Assert.Empty(Answering(DialogResult.OK, Sub() Click(f.Button_Search)))
    End Sub

    <Fact>
    Public Sub Additional_phrases_and_the_match_list_filter_the_found_lines()
        Dim p = UserFile("filters.txt", "apple red" & vbCrLf & "apple green" & vbCrLf & "apple red green" & vbCrLf)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        f.ComboBox_Additional_Phrase.Text = "red"
        Search(f, "apple")
        Assert.Equal({p, "apple red", "apple red green"}, Results(f))
        Click(f.Button_Include1)
        Assert.Equal("exclude", f.Button_Include1.Text)
        Search(f)
        Assert.Equal({p, "apple green"}, Results(f))
        ' incList keeps lines holding any of its #-separated terms, excList drops them; one term is a list too.
        Click(f.Button_Include1)
        f.ComboBox_Additional_Phrase.Text = "green"
        Search(f)
        Assert.Equal({p, "apple green", "apple red green"}, Results(f))
        Click(f.Button_Include1)
        f.ComboBox_Additional_Phrase.Text = "blue#red"
        Search(f)
        Assert.Equal({p, "apple green"}, Results(f))
        f.ComboBox_Additional_Phrase.Text = ""
        f.ComboBox_Additional_Phrase1.Text = "green"
        Click(f.Button_Include2)
        Search(f)
        Assert.Equal({p, "apple red"}, Results(f))
        ' The match list hides found lines holding none of its #-separated parts; the count stays.
        f.ComboBox_Additional_Phrase1.Text = ""
        f.ComboBox_MatchList.Text = "red#blue"
        Search(f)
        Assert.Equal({p, "apple red", "apple red green"}, Results(f))
        Assert.Equal("3", f.Label_Matches_Count.Text)
    End Sub

    <Fact>
    Public Sub A_list_with_field_phrases_leaves_out_a_short_line_without_the_first_phrase()
        Dim p = UserFile("fields.txt", "ab" & vbCrLf & "ab NAME=BOB;" & vbCrLf & "ab NAME=TOM;" & vbCrLf)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        f.ComboBox_Additional_Phrase.Text = "{NAME=#BOB#JIM#};"
        Click(f.Button_Include1)
        Click(f.Button_Include1)
        Assert.Equal("incList", f.Button_Include1.Text)
        Search(f, "ab")
        Assert.Equal({p, "ab NAME=BOB;"}, Results(f))
    End Sub

    <Fact>
    Public Sub Exact_first_backwards_and_limited_matches()
        Dim p = UserFile("occurrences.txt", "apple" & vbCrLf & "apple pie" & vbCrLf & "red apple" & vbCrLf)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        f.CheckBox_Exact_Match.Checked = True
        Search(f, "apple")
        Assert.Equal({p, "apple"}, Results(f))
        f.CheckBox_Exact_Match.Checked = False
        f.CheckBox_SearchBackwards.Checked = True
        Search(f)
        Assert.Equal({p, "red apple", "apple pie", "apple"}, Results(f))
        f.CheckBox_Display_First_Match.Checked = True
        Search(f)
        Assert.Equal({p, "red apple"}, Results(f))
        f.CheckBox_Display_First_Match.Checked = False
        f.CheckBox_SearchBackwards.Checked = False
        f.NumericUpDown_LimitMatches.Value = 2
        Search(f)
        Assert.Equal({p, "apple", "apple pie"}, Results(f))
        Assert.False(CBool(GetField(f, "gv_stop")))
    End Sub

    <Fact>
    Public Sub Results_on_one_line_and_found_counts()
        Dim p = UserFile("oneline.txt", "apple" & vbCrLf & "apple pie" & vbCrLf & "kiwi" & vbCrLf)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        f.CheckBox_ResultsOnSingleLine.Checked = True
        Search(f, "apple")
        Assert.Equal({p & "|apple|apple pie"}, Results(f))
        f.CheckBox_OneRecordPerLine.Checked = True
        Search(f)
        Assert.Equal({p & "|apple", p & "|apple pie"}, Results(f))
        f.CheckBox_ResultsOnSingleLine.Checked = False
        f.CheckBox_OneRecordPerLine.Checked = False
        f.CheckBox_File_DisplayFoundCount.Checked = True
        Search(f)
        Assert.Equal({p, "apple", "apple pie", "<FOUND>,2"}, Results(f))
    End Sub

    <Fact>
    Public Sub A_file_over_150000000_bytes_is_searched_in_chunks()
        Dim p = "C:\Work\large.txt"
        Dim line = New String("x"c, 98) & vbCrLf
        ' The file is 169,999,675 bytes. The line at 1399998 holds byte 139,999,547, where the
        ' last 30,000,128 bytes begin, and the last line has no line end.
        Using w As New StreamWriter(p)
            For i = 1 To 1700000
                w.Write(If(i = 3 OrElse i = 850000 OrElse i = 1399998 OrElse i = 1699998, "needle at " & i & vbCrLf, line))
            Next
            w.Write("needle")
        End Using
        Try
            Dim f = Searched(p, "needle")
            Assert.Equal({p, "needle at 3", "needle at 850000", "needle at 1399998", "needle at 1699998", "needle"}, Results(f))
            Assert.Equal("5", f.Label_Matches_Count.Text)
            ' Backwards on the same form the chunks are read from the end, so the lines come last
            ' first, and the first search's Temp.txt is not listed again. Each chunk starts at a
            ' line start, so no line is split.
            Click(f.Button_Clear_Results)
            f.CheckBox_SearchBackwards.Checked = True
            Search(f)
            Assert.Equal({p, "needle", "needle at 1699998", "needle at 1399998", "needle at 850000", "needle at 3"}, Results(f))
        Finally
            File.Delete(p)
        End Try
    End Sub

    <Fact>
    Public Sub An_xml_file_on_one_line_is_split_at_its_closing_tags_while_another_program_reads_it()
        Dim p = UserFile("oneline.xml", "<a>apple</a><a>pear</a>")
        Dim f = NewForm()
        f.CheckBox_Use_Original_File.Checked = True
        Using reading As New FileStream(p, FileMode.Open, FileAccess.Read, FileShare.Read)
            f.ComboBox_File_To_Search.Text = p
            Search(f, "pear")
        End Using
        Assert.Equal({p, "<a>pear</a>"}, Results(f))
    End Sub

    <Fact>
    Public Sub An_empty_phrase_takes_every_line_and_ends_forwards_and_backwards()
        Dim p = UserFile("empty.txt", Fruit)
        Dim f = Searched(p, "")
        Assert.Equal({p, "one apple", "two pear", "three Apple pie"}, Results(f))
        f.CheckBox_SearchBackwards.Checked = True
        Search(f)
        Assert.Equal({p, "three Apple pie", "two pear", "one apple"}, Results(f))
        Assert.Equal("3", f.Label_Matches_Count.Text)
        ' A one-letter term at a line start is found once backwards too.
        Search(f, "t")
        Assert.Equal({p, "three Apple pie", "two pear"}, Results(f))
    End Sub

    ' ---------------------------------------------------------------- Work on the results

    <Fact>
    Public Sub Search_within_results()
        Dim f = Searched(UserFile("within.txt", Fruit), "apple")
        Click(f.Button_Search_In_Results)
        Assert.Equal("C:\FileFilter\%FF%\SearchResults.txt", f.ComboBox_File_To_Search.Text)
        Assert.False(f.CheckBox_Search_Directory.Checked)
        f.CheckBox_Display_File_Name.Checked = False
        Search(f, "pie")
        Assert.Equal({"three Apple pie"}, Results(f))
        Assert.Equal({"C:\Work\within.txt", "one apple", "three Apple pie"}, File.ReadAllLines(SessionFile(f, "SearchResults.txt")))
    End Sub

    <Fact>
    Public Sub Search_within_the_clipboard()
        Dim f = NewForm()
        Clipboard.SetText("red apple" & vbCrLf & "green pear")
        Click(f.Button_Search_Within_Clip_Board)
        Assert.Equal(SessionFile(f, "FilterPasted.txt"), f.ComboBox_File_To_Search.Text)
        Search(f, "pear")
        Assert.Equal({"green pear"}, Results(f))
    End Sub

    <Fact>
    Public Sub Clipboard_as_the_search_list()
        Dim p = UserFile("cliplist.txt", Fruit)
        Dim f = NewForm()
        f.ComboBox_File_To_Search.Text = p
        Clipboard.SetText("  pear " & vbCrLf & "pie")
        Click(f.Button_Search_Source_Clipboard)
        Assert.Equal("C:\FileFilter\%FF%\Clipboard.txt", f.ComboBox_List_To_Find.Text)
        Assert.False(f.CheckBox_Search_For_Phrase.Checked)
        Assert.Equal({"pear", "pie"}, File.ReadAllLines(SessionFile(f, "Clipboard.txt")))
        Search(f)
        Assert.Equal({p, "two pear", "three Apple pie"}, Results(f))
    End Sub

    <Fact>
    Public Sub Search_in_the_highlighted_file()
        Dim p = UserFile("highlight.txt", Fruit)
        Dim f = Searched(p, "apple")
        f.ComboBox_File_To_Search.Text = "C:\Work\elsewhere.txt"
        f.ListBox_Results.SelectedIndex = 0
        Click(f.ListBox_Results)
        Assert.True(Shown(f.Button_Use_Highlighted_File))
        Click(f.Button_Use_Highlighted_File)
        Assert.Equal(p, f.ComboBox_File_To_Search.Text)
        Search(f, "pear")
        Assert.Equal({p, "two pear"}, Results(f))
        ' A found line is not a file, so the button stays hidden.
        f.ListBox_Results.SelectedIndex = 1
        Click(f.ListBox_Results)
        Assert.False(Shown(f.Button_Use_Highlighted_File))
    End Sub

    <Fact>
    Public Sub Save_results_to_a_file()
        Dim f = Searched(UserFile("save.txt", Fruit), "apple")
        ' During macro play the path comes from gv_Output_To_File instead of the save dialog.
        SetField(f, "gv_macro_play", True)
        SetField(f, "gv_Output_To_File", "C:\Work\saved.txt")
        Click(f.Button_Copy_To_An_Output_File)
        Assert.Equal({"C:\Work\save.txt", "one apple", "three Apple pie"}, File.ReadAllLines("C:\Work\saved.txt"))
        Assert.Equal("C:\Work\saved.txt", f.ComboBox_File_Name.Text)
    End Sub

    <Fact>
    Public Sub Save_to_a_file_rules()
        Dim f = Searched(UserFile("saverules.txt", Fruit), "apple")
        SetField(f, "gv_macro_play", True)
        ' The additional file name goes before a short suffix; %...% tokens are filled in.
        f.ComboBox_Additional_File_Name.Text = "_%FF%"
        SetField(f, "gv_Output_To_File", "C:\Work\named.txt")
        Click(f.Button_Copy_To_An_Output_File)
        Dim named = "C:\Work\named_" & GetField(f, "gv_folder") & ".txt"
        Assert.True(File.Exists(named))
        Assert.Equal("C:\Work\named.txt", GetField(f, "gv_Output_To_File"))
        ' An older, longer file is replaced, and a blank row stays a blank line.
        f.ComboBox_Additional_File_Name.Text = ""
        File.WriteAllText("C:\Work\named.txt", New String("x"c, 500))
        f.ListBox_Results.Items.Insert(1, "")
        Click(f.Button_Copy_To_An_Output_File)
        Assert.Equal({"C:\Work\saverules.txt", "", "one apple", "three Apple pie"}, File.ReadAllLines("C:\Work\named.txt"))
        ' With no stored path the default is used, and an empty result list leaves no file there.
        File.WriteAllText(SessionFile(f, "SearchResults.txt"), "old")
        Click(f.Button_Clear_Results)
        SetField(f, "gv_Output_To_File", "")
        Click(f.Button_Copy_To_An_Output_File)
        Assert.False(File.Exists(SessionFile(f, "SearchResults.txt")))
        Assert.Equal("C:\FileFilter\%FF%\SearchResults.txt", f.ComboBox_File_Name.Text)
    End Sub

    <Fact>
    Public Sub Copy_results_to_the_clipboard()
        Dim f = Searched(UserFile("clip.txt", Fruit), "apple")
        f.ListBox_Results.Items.Insert(2, "   ")
        Click(f.Button_Copy_Results_To_Clipboard)
        Assert.Equal({"C:\Work\clip.txt", "one apple", "", "three Apple pie"}, Clipboard.GetText().Replace(vbCr, "").Split(vbLf))
    End Sub

    <Fact, Trait("Paths", "IoMap")>
    Public Sub Copy_listed_files_to_a_folder()
        Dim root = NewFolder("copyfrom")
        Dim target = NewFolder("copyto") & "/new"
        File.WriteAllText(root & "/a.txt", Fruit)
        File.WriteAllText(root & "/b.txt", "apple b" & vbCrLf)
        Dim f = IoMapForm()
        f.CheckBox_Append_All_Search_Matches.Checked = True
        For Each n In {"a.txt", "b.txt"}
            f.ComboBox_File_To_Search.Text = Win(root) & "\" & n
            Search(f, "apple")
        Next
        ' During macro play the folder comes from gv_Output_To_File instead of the folder dialog.
        SetField(f, "gv_macro_play", True)
        SetField(f, "gv_Output_To_File", Win(target))
        Click(f.Button_Copy_Files_To_Folder)
        Assert.Equal(Fruit, File.ReadAllText(target & "/a.txt"))
        Assert.Equal("apple b" & vbCrLf, File.ReadAllText(target & "/b.txt"))
        ' A selected file row copies only that file, under the additional file name.
        f.ComboBox_Additional_File_Name.Text = "_2"
        f.ListBox_Results.SelectedIndex = Array.IndexOf(Results(f), Win(root) & "\b.txt")
        Click(f.Button_Copy_Files_To_Folder)
        Assert.Equal({"a.txt", "b.txt", "b_2.txt"}, Directory.GetFiles(target).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub Copy_listed_files_needs_full_names()
        Dim f = Searched(UserFile("short.txt", Fruit), "apple")
        f.CheckBox_Display_Short_File_Name.Checked = True
        SetField(f, "gv_Output_To_File", "C:\Work\shortcopy")
        SetField(f, "gv_macro_play", True)
        Click(f.Button_Copy_Files_To_Folder)
        Assert.False(Directory.Exists("C:\Work\shortcopy\"))
    End Sub

    <Fact>
    Public Sub Copy_listed_files_cancelled_in_the_folder_dialog_copies_nothing()
        Dim f = Searched(UserFile("cancel.txt", Fruit), "apple")
        SetField(f, "gv_Output_To_File", "C:\Work\cancelcopy")
        ' The folder dialog is answered with its own Cancel button.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       For Each b In open.Controls.OfType(Of Button)().Where(Function(x) x.Text = "Cancel")
                                           b.PerformClick()
                                       Next
                                   Next
                               End Sub
        timer.Start()
        Click(f.Button_Copy_Files_To_Folder)
        timer.Stop()
        Assert.False(Directory.Exists("C:\Work\cancelcopy\"))
    End Sub

    <Fact>
    Public Sub Go_to_line()
        Dim f = Searched(UserFile("goto.txt", Fruit), "apple")
        f.NumericUpDown_GotoLineNumber.Value = 3
        Click(f.Button_GotoLineNumber)
        Assert.Equal(2, f.ListBox_Results.SelectedIndex)
        Assert.Equal("3", f.Label_File_Selected_Line_Number.Text)
        ' The control is capped at the number of result lines.
        Assert.Equal(3D, f.NumericUpDown_GotoLineNumber.Maximum)
    End Sub

    <Fact>
    Public Sub Next_and_previous_group()
        Dim f = NewForm()
        f.CheckBox_Append_All_Search_Matches.Checked = True
        Dim files = {UserFile("g1.txt", Fruit), UserFile("g2.txt", "apple two" & vbCrLf), UserFile("g3.txt", "apple three" & vbCrLf)}
        For Each p In files
            f.ComboBox_File_To_Search.Text = p
            Search(f, "apple")
        Next
        Assert.Equal({files(0), "one apple", "three Apple pie", "", files(1), "apple two", "", files(2), "apple three"}, Results(f))
        Click(f.Button_FileNext)
        Assert.Equal(4, f.ListBox_Results.SelectedIndex)
        Click(f.Button_FileNext)
        Assert.Equal(7, f.ListBox_Results.SelectedIndex)
        Click(f.Button_FileNext)
        Assert.Equal(8, f.ListBox_Results.SelectedIndex)
        Click(f.Button_FilePrevious)
        Assert.Equal(5, f.ListBox_Results.SelectedIndex)
        Click(f.Button_FilePrevious)
        Assert.Equal(2, f.ListBox_Results.SelectedIndex)
        Click(f.Button_FilePrevious)
        Assert.Equal(0, f.ListBox_Results.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Sort_A_Z()
        Dim f = Searched(UserFile("sort.txt", "b apple" & vbCrLf & "c apple" & vbCrLf & "a apple" & vbCrLf), "apple")
        Assert.True(Shown(f.Button_File_Sort_Results))
        Click(f.Button_File_Sort_Results)
        Assert.Equal({"a apple", "b apple", "c apple", "C:\Work\sort.txt"}, Results(f))
    End Sub

    <Fact>
    Public Sub Sort_by_date()
        Dim f = NewForm()
        f.CheckBox_Append_All_Search_Matches.Checked = True
        f.CheckBox_Display_File_Updated_Date.Checked = True
        Assert.True(Shown(f.Button_File_Sort_By_Date))
        Dim files = {UserFile("d1.txt", "apple new" & vbCrLf), UserFile("d2.txt", "apple old" & vbCrLf), UserFile("d3.txt", "apple mid" & vbCrLf)}
        File.SetLastWriteTime(files(0), New Date(2021, 5, 3, 10, 0, 0))
        File.SetLastWriteTime(files(1), New Date(2019, 1, 2, 10, 0, 0))
        File.SetLastWriteTime(files(2), New Date(2020, 12, 1, 10, 0, 0))
        For Each p In files
            f.ComboBox_File_To_Search.Text = p
            Search(f, "apple")
        Next
        Click(f.Button_File_Sort_By_Date)
        Dim rows = Results(f)
        Assert.Equal({"apple old", "apple mid", "apple new"}, rows.Where(Function(r) r.StartsWith("apple")))
        Assert.Equal({files(1), files(2), files(0)}, rows.Where(Function(r) r.StartsWith("C:\")))
        Assert.Equal(12, rows.Length)
        ' Sorting again leaves the rows as they are.
        Click(f.Button_File_Sort_By_Date)
        Assert.Equal(rows, Results(f))
    End Sub

    <Fact>
    Public Sub Clear_results()
        Dim f = Searched(UserFile("clear.txt", Fruit), "apple")
        f.NumericUpDown_GotoLineNumber.Value = 2
        Click(f.Button_Clear_Results)
        Assert.Empty(Results(f))
        Assert.Equal("0", f.Label_Matches_Count.Text)
        Assert.Equal(0D, f.NumericUpDown_GotoLineNumber.Value)
    End Sub

End Class
