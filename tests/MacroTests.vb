''' <summary>
''' Macros: record (Macros menu, Record), save, play (Play, Start), edit (Edit, Move on), reset all
''' fields (the FFReset macro written at start) and unattended play. Macros are saved as
''' C:\FileFilter\Macros\NAME.ffm, one file name in the working folder on this host, and are played
''' by typing the name, because the Play box lists none here.
''' </summary>
Public Class MacroTests
    Private Const Fruit As String = "C:\FileFilter\MacroTest\fruit.txt"
    Private Const Quoted As String = "C:\FileFilter\MacroTest\quoted.csv"

    Private Shared Sub MakeData()
        Directory.CreateDirectory("C:\FileFilter\MacroTest")
        File.WriteAllText(Fruit, "apple pie" & vbLf & "banana split" & vbLf & "apple tart" & vbLf)
        File.WriteAllText(Quoted, """a"",""b""" & vbCrLf & """1"",""2""" & vbCrLf)
    End Sub

    ''' <summary>Macros menu Record (answering the "same data each time" question), the steps, then Stop recording and Save under the name.</summary>
    Private Shared Sub Record(ByVal f As Form1, ByVal sameData As DialogResult, ByVal name As String, ByVal steps As Action)
        Dim asked = Answering(sameData, Sub() Click(f.RecordToolStripMenuItem))
        Assert.Equal({"Macro type: Will the search data be the same each time this is run?"}, asked)
        steps()
        Click(f.RecordToolStripMenuItem)
        Assert.Equal("Enter the macro save name", f.Groupbox_Macro.Text)
        f.ComboBox_Macro.Text = name
        Click(f.Button_Macro_Save)
        Assert.False(GetField(f, "gv_macro_record"))
    End Sub

    ''' <summary>Macros menu Play, the name typed in the box, then Start.</summary>
    Private Shared Sub Play(ByVal f As Form1, ByVal name As String)
        Click(f.PlayToolStripMenuItem)
        Assert.Equal("Choose the macro to run", f.Groupbox_Macro.Text)
        f.ComboBox_Macro.Text = name
        Assert.Empty(Answering(DialogResult.OK, Sub() Click(f.Button_Macro_Start)))
    End Sub

    Private Shared Function Steps(ByVal name As String) As String()
        Return File.ReadAllLines("C:\FileFilter\Macros\" & name & ".ffm").Where(Function(l) l.StartsWith("BU|")).ToArray()
    End Function

    Private Shared Sub SearchApple(ByVal f As Form1)
        f.ComboBox_File_To_Search.Text = Fruit
        f.ComboBox_List_To_Find.Text = "apple"
        Assert.Empty(Answering(DialogResult.OK, Sub() Click(f.Button_Search)))
    End Sub

    <Fact>
    Public Sub Recorded_search_grid_and_de_quote_play_back_by_name_on_a_fresh_form()
        Dim f = NewForm()
        MakeData()
        Record(f, DialogResult.Yes, "MT Daily", Sub()
                                                     SearchApple(f)
                                                     f.ComboBox_File_Name.Text = Quoted
                                                     f.CheckBox_Comma.Checked = True
                                                     Click(f.Button_Refresh_Listbox_Grid)
                                                     Assert.Contains("""a""", f.ListBox_Grid.Items(1).ToString())
                                                     Click(f.Button_Dequote)
                                                 End Sub)
        Assert.Equal({"BU|Search_Click|", "BU|Refresh_Listbox_Grid|", "BU|Dequote_Click|"}, Steps("MT Daily"))
        Dim results = Items(f.ListBox_Results), grid = Items(f.ListBox_Grid)
        Assert.Equal({Fruit, "apple pie", "apple tart"}, results)
        Assert.Equal("a       |b", grid(1))

        Dim g = NewForm()
        Play(g, "MT Daily")
        Assert.Equal(results, Items(g.ListBox_Results))
        Assert.Equal(grid, Items(g.ListBox_Grid))
        Assert.False(GetField(g, "gv_macro_play"))
    End Sub

    <Fact>
    Public Sub Recorded_Trim_Count_data_and_Count_by_come_back_and_Clear_results_is_performed_on_replay()
        Dim f = NewForm()
        MakeData()
        Record(f, DialogResult.Yes, "MT Trim", Sub()
                                                    SearchApple(f)
                                                    f.CheckBox_Trim.Checked = True
                                                    f.ComboBox_Trim.Text = "Keep L"
                                                    f.NumericUpDown_Trim.Value = 3
                                                    f.CheckBox_CountData.Checked = True
                                                    f.ComboBox_CountDataBy.Text = "sort by count"
                                                    f.DateTimePicker_Start.Value = Date.Today.AddHours(15)
                                                    f.DateTimePicker_End.Value = Date.Today.AddDays(2).AddHours(15)
                                                    Click(f.Button_Clear_Results)
                                                End Sub)
        Assert.Equal({"BU|Search_Click|", "BU|Clear_Results_Click|"}, Steps("MT Trim"))
        Dim lines = File.ReadAllLines("C:\FileFilter\Macros\MT Trim.ffm")
        Assert.Contains("CH|CheckBox_Trim.Checked|True", lines)
        Assert.Contains("CH|CheckBox_CountData.Checked.Checked|True", lines)
        Assert.Contains("CO|ComboBox_CountDataBy.Text|sort by count", lines)
        ' The picked dates are kept as whole days from today, whatever their time of day.
        Assert.Contains("DA|DateTimePicker_End.Value|2", lines)
        Assert.DoesNotContain("DA|DateTimePicker_Start.Value|1", lines)

        Dim g = NewForm()
        Play(g, "MT Trim")
        Assert.True(g.CheckBox_Trim.Checked)
        Assert.Equal("Keep L", g.ComboBox_Trim.Text)
        Assert.Equal(3D, g.NumericUpDown_Trim.Value)
        Assert.True(g.CheckBox_CountData.Checked)
        Assert.Equal("sort by count", g.ComboBox_CountDataBy.Text)
        Assert.Equal(Date.Today.AddDays(2), g.DateTimePicker_End.Value.Date)
        ' The search ran and the recorded Clear results step emptied the list after it.
        Assert.Equal(0, g.ListBox_Results.Items.Count)
        Assert.Equal("0", g.Label_Matches_Count.Text)
    End Sub

    <Fact>
    Public Sub A_macro_asking_for_new_search_data_is_saved_as_User_and_searches_for_the_phrase_typed()
        Dim f = NewForm()
        MakeData()
        Record(f, DialogResult.No, "MT Asks", Sub() SearchApple(f))
        Assert.False(File.Exists("C:\FileFilter\Macros\MT Asks.ffm"))
        Dim lines = File.ReadAllLines("C:\FileFilter\Macros\(User) MT Asks.ffm")
        Assert.Contains("CO|ComboBox_List_To_Find.Text|¬", lines)
        Assert.DoesNotContain("apple", String.Join(vbLf, lines))

        Dim g = NewForm()
        g.ComboBox_List_To_Find.Text = "banana"
        Play(g, "(User) MT Asks")
        Assert.Equal({Fruit, "banana split"}, Items(g.ListBox_Results))
    End Sub

    <Fact>
    Public Sub Reset_all_fields_plays_the_FFReset_macro_written_at_start_and_keeps_the_modes()
        Dim f = NewForm()
        ' Form1_Load (here NewForm) records the start settings and saves them, unprefixed, as
        ' FFReset.ffm in the session's own folder, not among the user's macros.
        Assert.True(File.Exists(SessionFile(f, "FFReset.ffm")))
        Assert.False(File.Exists("C:\FileFilter\Macros\FFReset.ffm"))
        Assert.False(File.Exists("C:\FileFilter\Macros\(User) FFReset.ffm"))
        Dim linesBefore = f.NumericUpDown_Lines_Before.Value

        f.ComboBox_File_To_Search.Text = "somewhere.txt"
        f.ComboBox_List_To_Find.Text = "kept"
        f.NumericUpDown_Lines_Before.Value = linesBefore + 2
        f.CheckBox_Trim.Checked = True
        f.CheckBox_CountData.Checked = True
        Answering(DialogResult.Yes, Sub() Click(f.RecordToolStripMenuItem))
        Click(f.ResetAllFieldsToolStripMenuItem)

        Assert.Equal("", f.ComboBox_File_To_Search.Text)
        Assert.Equal(linesBefore, f.NumericUpDown_Lines_Before.Value)
        Assert.False(f.CheckBox_Trim.Checked)
        Assert.False(f.CheckBox_CountData.Checked)
        ' The phrase is saved as ¬ in the reset macro, so what the user typed stays.
        Assert.Equal("kept", f.ComboBox_List_To_Find.Text)
        ' The recording survives the reset and holds it as a step.
        Assert.True(GetField(f, "gv_macro_record"))
        Assert.False(GetField(f, "gv_macro_play"))
        Assert.Equal("BU|ResetAllFields_Click|", File.ReadAllLines(SessionFile(f, "NewMacro.ffm")).Last())
    End Sub

    <Fact>
    Public Sub Edit_mode_stops_at_each_step_and_Move_on_goes_past_it()
        Dim f = NewForm()
        MakeData()
        File.WriteAllLines("C:\FileFilter\Macros\MT ToEdit.ffm", {
            "CO|ComboBox_File_To_Search.Text|" & Fruit, "CO|ComboBox_List_To_Find.Text|apple", "BU|Search_Click|",
            "CO|ComboBox_File_Name.Text|" & Quoted, "CH|CheckBox_Comma.Checked|True", "BU|Dequote_Click|"})
        Answering(DialogResult.Yes, Sub() Click(f.EditToolStripMenuItem))
        Assert.Equal("Choose the macro to run", f.Groupbox_Macro.Text)
        f.ComboBox_Macro.Text = "MT ToEdit"

        ' At each stop: what the stop shows and whether the step ran; at the first stop the user
        ' searches for another phrase by hand (recorded), then each step is passed with Move on.
        Dim stops As New List(Of String)
        Dim last = ""
        Dim ticks = 0
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Should no stop be seen, Play/Pause ends the wait rather than hang the run.
                                   ticks += 1
                                   If ticks > 100 Then SetField(f, "gv_macro_edit", False)
                                   Dim shown = f.Textbox_Next_Button.Text
                                   If shown = "" Or shown = last Or shown.StartsWith("Now") Then Return
                                   last = shown
                                   stops.Add(shown & " / " & f.ComboBox_List_To_Find.Text & " / " & f.ListBox_Results.Items.Count & " / " & f.ListBox_Grid.Items.Count)
                                   If stops.Count = 1 Then
                                       f.ComboBox_List_To_Find.Text = "banana"
                                       Click(f.Button_Search)
                                   End If
                                   Click(f.Button_Macro_Skip)
                               End Sub
        timer.Start()
        Try
            Assert.Empty(Answering(DialogResult.OK, Sub() Click(f.Button_Macro_Start)))
        Finally
            timer.Dispose()
        End Try

        Assert.Equal({"File - Search Button / apple / 0 / 0", "Filter - De-quote file / banana / 2 / 0"}, stops)
        Assert.Equal(0, f.ListBox_Grid.Items.Count)
        Assert.Equal("Now select the 'Stop recording' from the Macros menu", f.Textbox_Next_Button.Text)
        Assert.Equal("Stop recording", f.RecordToolStripMenuItem.Text)
        Click(f.RecordToolStripMenuItem)
        f.ComboBox_Macro.Text = "MT Edited"
        Click(f.Button_Macro_Save)
        Assert.Equal({"BU|Search_Click|"}, Steps("MT Edited"))

        Dim g = NewForm()
        Play(g, "MT Edited")
        Assert.Equal({Fruit, "banana split"}, Items(g.ListBox_Results))
    End Sub

    <Fact>
    Public Sub Unattended_play_runs_the_named_macro_without_a_dialog_or_history()
        Dim f = NewForm()
        MakeData()
        File.WriteAllLines("C:\FileFilter\Macros\MT Night.ffm", {
            "CO|ComboBox_File_To_Search.Text|C:\FileFilter\MacroTest\missing.txt", "CO|ComboBox_List_To_Find.Text|apple", "BU|Search_Click|",
            "CO|ComboBox_File_To_Search.Text|" & Fruit, "BU|Search_Click|"})
        ' As Form1_Load does for a macro named on the command line.
        SetField(f, "gv_Automated_Macro_Play", True)
        f.ComboBox_Macro.Text = "MT Night"
        Dim shown = Answering(DialogResult.OK, Sub() Run(f, "Macro_Start_Click"))
        ' The first search has wrong criteria: it is passed over without its message.
        Assert.Empty(shown)
        Assert.Equal({Fruit, "apple pie", "apple tart"}, Items(f.ListBox_Results))
        Assert.Equal(0, f.ComboBox_File_To_Search.Items.Count)
        Assert.Equal(GetField(f, "gv_ProgramName"), f.Text)
        Assert.Equal("", GetField(f, "gv_macro_running"))

        ' A name with no macro file plays nothing and asks nothing.
        f.ComboBox_Macro.Text = "MT None"
        shown = Answering(DialogResult.OK, Sub() Run(f, "Macro_Start_Click"))
        Assert.Empty(shown)
        Assert.False(GetField(f, "gv_macro_play"))
    End Sub

    <Fact>
    Public Sub A_macro_written_by_hand_drives_a_search_and_runs_a_linked_macro()
        Dim f = NewForm()
        MakeData()
        ' A blank line in the file is passed over.
        File.WriteAllLines("C:\FileFilter\Macros\MT Hand.ffm", {
            "CO|ComboBox_File_To_Search.Text|" & Fruit, "CO|ComboBox_List_To_Find.Text|banana", "",
            "CH|CheckBox_Display_File_Name.Checked|False", "BU|Search_Click|"})
        File.WriteAllLines("C:\FileFilter\Macros\MT Link.ffm", {"BU|Macro_Start_Click|MT Hand"})
        Play(f, "MT Hand")
        Assert.Equal({"banana split"}, Items(f.ListBox_Results))

        Dim g = NewForm()
        Play(g, "MT Link")
        Assert.Equal({"banana split"}, Items(g.ListBox_Results))
        ' An empty macro plays nothing and ends.
        File.WriteAllText("C:\FileFilter\Macros\MT Empty.ffm", "")
        Play(g, "MT Empty")
        Assert.False(GetField(g, "gv_macro_play"))
    End Sub
End Class
