''' <summary>
''' Issue 7: the handlers joined by Handles clauses, each run by raising its control's own event
''' (OnDragEnter, OnDragDrop, OnMouseClick, OnClick, or the Checked / SelectedIndex / Value
''' setters, which raise CheckedChanged, SelectedIndexChanged and ValueChanged through the control).
''' Grouped by tab.
''' </summary>
Public Class JoinTests
    ''' <summary>
    ''' Drag builds drag arguments with no key state and zero coordinates, allowing every effect and
    ''' starting Effect at None, so a test can see whether DragEnter changed Effect.
    ''' </summary>
    Private Shared Function Drag(ByVal data As DataObject) As DragEventArgs
        Return New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    ''' <summary>A FileDrop onto each box is allowed by DragEnter and puts the first path in; other data is refused.</summary>
    Private Shared Sub Drops_onto(ByVal ParamArray boxes() As ComboBox)
        ' NewFolder deletes and recreates "drop" on each call, so a.txt is fresh; the second path,
        ' a & "2", is never written, and the test shows that only the first path of the FileDrop
        ' goes into the box.
        Dim a = Path.Combine(NewFolder("drop"), "a.txt")
        File.WriteAllText(a, "x")
        For Each cb In boxes
            ' Text data must leave Effect at None. New arguments are made for each box, so one
            ' box's Effect never carries over to the next.
            Dim text = Drag(New DataObject(DataFormats.Text, "plain"))
            Raise(cb, "OnDragEnter", text)
            Assert.Equal(DragDropEffects.None, text.Effect)
            Dim files = Drag(New DataObject(DataFormats.FileDrop, {a, a & "2"}))
            ' The same arguments go through DragEnter and then DragDrop, as in a real drag.
            Raise(cb, "OnDragEnter", files)
            Assert.Equal(DragDropEffects.All, files.Effect)
            Raise(cb, "OnDragDrop", files)
            Assert.Equal(a, cb.Text)
        Next
    End Sub

    ''' <summary>A single click opens nothing; a second click within 500 ms opens the file picker and the chosen file goes in.</summary>
    Private Shared Sub Double_clicks_pick_a_file(ByVal f As Form1, ByVal ParamArray boxes() As ComboBox)
        Dim a = Path.Combine(NewFolder("pick"), "chosen.txt")
        File.WriteAllText(a, "x")
        For Each cb In boxes
            cb.Text = "before"
            ' With the last click a second ago, the first raised click falls outside the 500 ms
            ' window and opens nothing. The second click, raised straight after, falls inside it.
            SetField(f, "gv_LastMouseClick", Date.Now.AddSeconds(-1))
            Dim click = New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
            ' The path is passed here too, so a dialog opened by a single click would be answered
            ' and show up in the list instead of hanging the run.
            Assert.Empty(Answering(DialogResult.OK, Sub() Raise(cb, "OnMouseClick", click), a))
            Assert.Equal("before", cb.Text)
            ' Answering returns the file dialog's title, types the path into it and presses Open,
            ' so the box ends up holding the chosen path.
            Assert.Equal({"Choose a file"}, Answering(DialogResult.OK, Sub() Raise(cb, "OnMouseClick", click), a))
            Assert.Equal(a, cb.Text)
        Next
    End Sub

    ' ---- File tab ----

    <Fact>
    Public Sub File_tab_Clear_match_list_clears_the_text_keeps_the_entry_and_is_recorded()
        Dim f = NewForm()
        f.ComboBox_MatchList.Items.Add("keep")
        f.ComboBox_MatchList.Text = "keep"
        ' Answering No to the "same data each time" question starts recording, so the click below
        ' is written to the session's NewMacro.ffm.
        Answering(DialogResult.No, Sub() f.RecordToolStripMenuItem.PerformClick())
        Click(f.Button_Clear_MatchList)
        Assert.Equal("", f.ComboBox_MatchList.Text)
        ' Only the text is cleared; the list entry "keep" stays.
        Assert.Equal({"keep"}, f.ComboBox_MatchList.Items.Cast(Of String)())
        Assert.Contains("BU|Clear_MatchList_Click|", File.ReadAllText(SessionFile(f, "NewMacro.ffm")))
    End Sub

    <Fact>
    Public Sub File_tab_Display_found_only_clears_the_other_display_columns()
        Dim f = NewForm()
        Dim others = {f.CheckBox_Display_File_Name, f.CheckBox_Display_Short_File_Name, f.CheckBox_Display_Directory_Path,
                      f.CheckBox_Display_File_Created_Date, f.CheckBox_Display_File_Updated_Date}
        For Each c In others
            c.Checked = True
        Next
        ' Ticking Found unticks all five other display boxes. Unticking it afterwards, below,
        ' leaves a box that was ticked again as it is.
        f.CheckBox_Display_Found.Checked = True
        Assert.All(others, Sub(c) Assert.False(c.Checked))
        others(0).Checked = True
        f.CheckBox_Display_Found.Checked = False
        Assert.True(others(0).Checked)
    End Sub

    ' ---- Filter tab ----

    <Fact>
    Public Sub Filter_tab_choosing_Replace_ticks_Change_to_and_shows_its_controls()
        Dim f = NewForm()
        Dim changeTo = {f.Label_Filter_Column3, f.TextBox_Column3, f.Label_Filter_Or2, f.TextBox_Change_To}
        ' Where is ticked first so that the operator choices apply.
        f.CheckBox_Compare_Where.Checked = True
        f.ComboBox_Compare_Where.SelectedItem = "Contains"
        Assert.False(f.CheckBox_Change_To.Checked)
        Assert.All(changeTo, Sub(c) Assert.False(Shown(c)))
        f.ComboBox_Compare_Where.SelectedItem = "Replace"
        Assert.True(f.CheckBox_Change_To.Checked)
        Assert.All(changeTo, Sub(c) Assert.True(Shown(c)))
        ' While Replace is chosen, Change to stays ticked.
        f.CheckBox_Change_To.Checked = False
        Assert.True(f.CheckBox_Change_To.Checked)
    End Sub

    <Fact>
    Public Sub Filter_tab_Change_to_ticked_before_a_Where_operator_shows_its_controls()
        Dim f = NewForm()
        ' This is the reverse order of the test above: Change to is ticked before any operator is
        ' chosen, and its controls still appear.
        f.CheckBox_Compare_Where.Checked = True
        f.CheckBox_Change_To.Checked = True
        Assert.True(Shown(f.TextBox_Change_To))
    End Sub

    <Fact>
    Public Sub Filter_tab_Pad_Append_left_and_right_show_and_hide_their_controls()
        Dim f = NewForm()
        Dim pad = {f.Label_Filter_Pad_Columns, f.ComboBox_Trim, f.NumericUpDown_Trim, f.TextBox_Pad_Char}
        ' Ticking Pad unticks Trim, and the shared label is set to the pad wording.
        f.CheckBox_Trim.Checked = True
        f.CheckBox_Filter_Pad.Checked = True
        Assert.False(f.CheckBox_Trim.Checked)
        Assert.Equal("Set column width to", f.Label_Filter_Pad_Columns.Text)
        Assert.All(pad, Sub(c) Assert.True(Shown(c)))
        f.CheckBox_Filter_Pad.Checked = False
        Assert.All(pad, Sub(c) Assert.False(Shown(c)))

        ' Each Append box shows and hides only its own text box.
        For Each pair In {Tuple.Create(f.CheckBox_Append_Left, f.TextBox_Append_Left), Tuple.Create(f.CheckBox_Append_Right, f.TextBox_Append_Right)}
            pair.Item1.Checked = True
            Assert.True(Shown(pair.Item2))
            pair.Item1.Checked = False
            Assert.False(Shown(pair.Item2))
        Next
    End Sub

    <Fact>
    Public Sub Filter_tab_Lines_to_display_names_the_copy_button()
        Dim f = NewForm()
        ' The chosen line count goes into the copy button's caption, here 250.
        f.NumericUpDown_LinesToDisplay.Value = 250
        Assert.Equal("&Copy 250 lines to clipboard", f.Button_Copy_Listbox_Grid_To_Clipboard.Text)
    End Sub

    ' ---- Move/email tab ----

    <Fact>
    Public Sub Move_email_tab_drag_and_drop_onto_its_boxes()
        Dim f = NewForm()
        ' There are three drop targets on this tab, each checked by Drops_onto in turn.
        Drops_onto(f.ComboBox_Source_File, f.ComboBox_Required_Associated_File, f.ComboBox_Email_To)
    End Sub

    <Fact>
    Public Sub Move_email_tab_double_click_picks_a_file()
        Dim f = NewForm()
        Double_clicks_pick_a_file(f, f.ComboBox_Source_File, f.ComboBox_Required_Associated_File)
    End Sub

    <Fact>
    Public Sub Move_email_tab_choosing_a_zip_source_shows_Unzip_while_Copy_is_ticked()
        Dim f = NewForm()
        ' "b.Zip" has a capital Z, so the .zip test must ignore case. Unzip shows only while Copy
        ' is ticked and a zip is selected.
        f.ComboBox_Source_File.Items.AddRange({"a.txt", "b.Zip"})
        f.CheckBox_Copy_File.Checked = True
        f.ComboBox_Source_File.SelectedItem = "b.Zip"
        Assert.True(Shown(f.Button_Unzip))
        f.ComboBox_Source_File.SelectedItem = "a.txt"
        Assert.False(Shown(f.Button_Unzip))
        f.CheckBox_Copy_File.Checked = False
        f.ComboBox_Source_File.SelectedItem = "b.Zip"
        Assert.False(Shown(f.Button_Unzip))
    End Sub

    <Fact>
    Public Sub Move_email_tab_message_option_is_put_in_at_the_caret()
        Dim f = NewForm()
        f.TextBox_Email_Message.Text = "Hello world"
        ' The option goes in at the caret, and the caret moves past it: "<SourceFile>" has 12
        ' characters, so 5 + 12 = 17.
        f.TextBox_Email_Message.SelectionStart = 5
        f.ListBox_Email_Message_Options.SelectedItem = "<SourceFile>"
        Assert.Equal("Hello<SourceFile> world", f.TextBox_Email_Message.Text)
        Assert.Equal(17, f.TextBox_Email_Message.SelectionStart)
    End Sub

    ' ---- FTP tab ----

    <Fact>
    Public Sub FTP_tab_drag_and_drop_onto_its_boxes()
        Dim f = NewForm()
        Drops_onto(f.ComboBox_FTP_File_List, f.ComboBox_FTP_Output_to_file, f.ComboBox_Copy_FTP_File_To)
    End Sub

    <Fact>
    Public Sub FTP_tab_double_click_picks_a_file()
        Dim f = NewForm()
        Double_clicks_pick_a_file(f, f.ComboBox_FTP_File_List, f.ComboBox_FTP_Output_to_file, f.ComboBox_Copy_FTP_File_To)
    End Sub

    <Fact>
    Public Sub FTP_tab_Use_list_shows_the_list_and_its_Add_button()
        Dim f = NewForm()
        f.CheckBox_FTP_Use_List.Checked = True
        ' And and Or evaluate both sides, so both controls are always read.
        Assert.True(Shown(f.ComboBox_FTP_File_List) And Shown(f.Button_FTP_Add_To_List))
        f.CheckBox_FTP_Use_List.Checked = False
        Assert.False(Shown(f.ComboBox_FTP_File_List) Or Shown(f.Button_FTP_Add_To_List))
    End Sub

    <Fact>
    Public Sub FTP_tab_message_option_is_put_in_at_the_caret()
        Dim f = NewForm()
        f.TextBox_FTP_Message.Text = "Hello world"
        ' "<Download/Upload>" has 17 characters, so the caret moves from 5 to 22.
        f.TextBox_FTP_Message.SelectionStart = 5
        f.ListBox_FTP_Message_Options.SelectedItem = "<Download/Upload>"
        Assert.Equal("Hello<Download/Upload> world", f.TextBox_FTP_Message.Text)
        Assert.Equal(22, f.TextBox_FTP_Message.SelectionStart)
    End Sub

    ' ---- Edit tab ----

    <Fact>
    Public Sub Edit_tab_drag_and_drop_and_double_click_on_the_file_box()
        Dim f = NewForm()
        ' The one Edit box gets both the drop check and the double-click check.
        Drops_onto(f.ComboBox_Edit_FileToSearch)
        Double_clicks_pick_a_file(f, f.ComboBox_Edit_FileToSearch)
    End Sub

    ' ---- Settings tab ----

    <Fact>
    Public Sub Settings_tab_Hide_password_masks_and_unmasks_it()
        Dim f = NewForm()
        f.CheckBox_Settings_Email_Hide_Password.Checked = False
        ' A PasswordChar of ChrW(0) means the text is not masked.
        Assert.Equal(ChrW(0), f.TextBox_Settings_Email_Password.PasswordChar)
        f.CheckBox_Settings_Email_Hide_Password.Checked = True
        Assert.Equal("*"c, f.TextBox_Settings_Email_Password.PasswordChar)
    End Sub

    <Fact>
    Public Sub Settings_tab_Authorise_answers_not_valid_and_stores_nothing()
        Dim f = NewForm()
        ' PCIdentityCode is run before any key is tried. The stored value is read now so that the
        ' last assertion can show neither Authorise click changed it.
        Run(f, "PCIdentityCode")
        ' The ?. operator gives Nothing when the key does not exist, so the comparison works even
        ' on a machine with nothing stored.
        Dim stored = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\BRIVOVIA\LK")?.GetValue("Pw")
        Dim boxes = {f.TextBox_CodePt1, f.TextBox_CodePt2, f.TextBox_CodePt3, f.TextBox_CodePt4, f.TextBox_CodePt5}
        ' A blank key and "1234" in all five boxes each give exactly one message, in Answering's
        ' "caption: text" form.
        For Each key In {"", "1234"}
            For Each b In boxes
                b.Text = key
            Next
            Dim shown = Answering(DialogResult.OK, Sub() Click(f.Button_Settings_Authorise))
            Assert.Equal({"Licence key error: The licence key entered is not valid, please retry"}, shown)
        Next
        Assert.Equal(stored, Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\BRIVOVIA\LK")?.GetValue("Pw"))
        ' A rejected key must leave the form in its trial state.
        Assert.False(GetField(f, "gv_ProVersion"))
    End Sub

End Class
