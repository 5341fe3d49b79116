' Searches one file's text, v_txt, for every term in the search list file (one term per line) and
' sends each hit, with optional context, to ListBox_Results, to Temp.txt, or into pipe-joined
' single lines. For each term an inner loop finds one occurrence after another, forward or
' backward, and cuts out that occurrence's line with TrimString. The exact-match rule and the
' include/exclude phrase rules then accept or reject the hit. An accepted hit can grow into a
' record bounded by start and end markers, plus lines before and after, and each of those lines
' passes MatchList before it is shown. ByRef arguments carry state back to the caller:
' v_first_find and v_list_items_found record which terms matched, and v_txt is cleared on exit.
' The global gv_stop, which is set here when the match limit is reached, ends the loops, and the
' Finally block closes the streams.
Imports System.IO
Imports System.Text


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Main search control for one file.
    '*********************************************************************************
    Private Sub Search_File_Begin(ByRef v_file_to_search, ByRef v_file_to_display, ByRef v_info_to_display, ByRef v_directory_to_display,
                                  ByRef v_txt, ByRef v_first_find, ByRef v_output_to_file, ByRef v_list_items_found,
                                  ByRef v_StartRecord, ByRef v_EndRecord, ByRef v_MaxBytes)

        ' Reads the list file, not the searched file: each line it yields is one search term, and
        ' the outer loop takes these terms in turn until the stream ends or gv_stop is set.
        Dim st_text_to_search As StreamReader

        ' Opened in append mode on Temp.txt, so hits written while v_output_to_file is True are
        ' added after whatever earlier calls left in that file.
        Dim sw_result_temp As StreamWriter

        ' Exists only when CheckBox_Display_First_Match_All is ticked; the write and both closes
        ' test that same box, so the writer is never touched while the box is unticked.
        Dim sw_display_First_Match_All As StreamWriter

        ' Gathers pipe-joined output when CheckBox_ResultsOnSingleLine is ticked. It is flushed as
        ' one list or file line, cut to 4600 characters, and emptied either after every pass or
        ' after every term, depending on CheckBox_OneRecordPerLine.
        Dim sb_Results_All_In_One As StringBuilder

        ' Set to 1 when file names are to be shown. The hit path clears it only in list-box mode,
        ' so in single-line mode the header goes again into each emptied builder on later hits.
        ' The not-found path clears it in both modes.
        Dim v_int_display_file_name As Integer
        ' Set True for each term and cleared once a record block has covered the matched line;
        ' while it is False, the plain matched-line output further down is skipped.
        Dim v_boolFirstMatchFound As Boolean
        ' Holds the current search term from the list file, upper-cased when case is ignored; the
        ' text being searched is v_txt.
        Dim v_string_ucase_input_line As String
        Dim v_bool_mark_only As Boolean
        ' Holds MatchList's result, and output happens only when it is True, so True means the
        ' line is shown.
        Dim v_do_not_display_found_line As Boolean
        Dim v_string_include_phrase As String
        Dim v_string_include_phrase1 As String
        ' Position of an include phrase or list item inside the cut line, kept apart from
        ' v_int_position_found, which is the position of the occurrence in the whole text.
        Dim v_int_positionfound As Integer
        Dim v_int_position_found As Integer
        Dim v_string_upper As String
        Dim v_array_inSearch As String()
        ' Bounds of the list items to test. Each end that holds a brace-marked delimiter is
        ' dropped from the range, and both bounds stay -1 when no list mode applies.
        Dim v_int_first_in As Integer
        Dim v_int_last_in As Integer
        Dim v_string_first_phrase As String
        Dim v_string_last_phrase As String
        Dim v_bool_close_enough As Boolean
        Dim v_bln_file_end As Boolean
        Dim v_field_pos As Integer
        Dim v_string_new_search_string As String
        Dim v_int_position_first_in As Integer
        Dim v_int_position_last_in As Integer
        Dim v_string_record_start As String
        Dim v_string_record_end As String
        Dim v_bln_record_end_found As Boolean
        ' Raw term most recently reported as found, so a term that hits several times gets only
        ' one <Found> line.
        Dim v_string_last_in_first_found As String


        Dim v_int_position_new_search As Integer
        Dim v_int_field_position As Integer
        Dim v_int_last_rec_pos As Integer
        Dim v_int_second_field_pos As Integer
        Dim v_backwards As Boolean

        Dim v_string_this_record_string As String

        Dim v_str_in_find_this_string As String

        ' Length of v_txt, forced to at least 1; it is the end-of-text bound that every line walk
        ' below clamps to.
        Dim int_length_of_string_to_search As Integer
        Dim v_int_match_field_position As Integer
        Dim v_bln_exact_word As Boolean
        Dim v_int_original_match_position As Integer

        Dim v_string_data_this_record As String

        Dim v_bln_continue_search As Boolean
        Dim v_string_save_find_this_big As String
        Dim v_bln_found As Boolean
        ' Despite the names, these hold the captions of Button_Include1 and Button_Include2, which
        ' pick each filter's mode: and, exclude, incList or excList.
        Dim v_bln_include As String
        Dim v_bln_include_matching_lines_heading As String
        Dim v_string_record_all_in_one As String

        Dim v_array_lines_before() As String
        Dim v_counter3 As Integer
        Dim v_string_search_string2 As String

        Dim int_counter_lines_before_in_array As Int16
        Dim int_counter1 As Int16
        Dim v_int_lines_before_temp As Integer
        Dim v_int_lines_before_temp2 As Integer


        SearchingOn()
        v_int_position_found = 0
        v_int_lines_before_temp = 0
        v_int_match_field_position = 0
        v_int_field_position = 0
        v_bln_file_end = False
        v_string_upper = ""

        ' The upper bound equals the lines-before count, so slots 1 through that count hold lines
        ' and slot 0 stays unused; a count of 3 gives indices 0 to 3.
        ReDim v_array_lines_before(Convert.ToInt32(NumericUpDown_Lines_Before.Value))

        v_string_record_start = ""
        v_string_record_end = ""
        v_string_last_in_first_found = ""

        v_bool_close_enough = True
        v_bool_mark_only = True
        v_do_not_display_found_line = True

        v_int_first_in = -1
        v_int_last_in = -1

        v_string_first_phrase = ""
        v_string_last_phrase = ""

        v_backwards = False
        v_int_original_match_position = 0
        v_string_record_all_in_one = ""
        sb_Results_All_In_One = New StringBuilder()
        v_int_last_rec_pos = 0


        ' A file/folder list that shows full names, or CSV output, turns off the blank separator
        ' line otherwise placed before each file header in the list box.
        If (CheckBox_File_Folder_List.Checked = True And CheckBox_Display_Short_File_Name.Checked = False) _
            Or CheckBox_CSV.Checked = True Then
            v_bool_mark_only = False
        End If

        If CheckBox_Display_First_Match_All.Checked = True Then
            ' Overwrites (append False) a Notfound file named from gv_folder and
            ' gv_Not_Found_List_Number; it receives the term each time a search pass misses.
            sw_display_First_Match_All = New IO.StreamWriter("C:\FileFilter\" & gv_folder & "\Notfound" & gv_Not_Found_List_Number & ".txt", False)
        End If

        Dim v_string_file_list As String

        ' SearchListFile(True) supplies the path of the term list, which the reader opens next.
        v_string_file_list = SearchListFile(True)

        ' The phrases are upper-cased only when case is ignored, to match the upper-cased copy of
        ' the cut line that they are compared with in that mode.
        If CheckBox_Case_Sensitive.Checked = False Then
            v_string_include_phrase = UCase(ComboBox_Additional_Phrase.Text)
            v_string_include_phrase1 = UCase(ComboBox_Additional_Phrase1.Text)
        Else
            v_string_include_phrase = ComboBox_Additional_Phrase.Text
            v_string_include_phrase1 = ComboBox_Additional_Phrase1.Text
        End If

        ' The captions are read once here, so changing a button during the search does not change
        ' the mode for this call.
        v_bln_include = Button_Include1.Text
        v_bln_include_matching_lines_heading = Button_Include2.Text


        ' In incList or excList mode the phrase is a '#'-separated list; for example
        ' {NAME=#SMITH#JONES#}END splits into four parts, and the first and last parts are
        ' delimiters.
        If (Button_Include1.Text = "incList" Or Button_Include1.Text = "excList") And v_string_include_phrase <> "" Then
            v_array_inSearch = v_string_include_phrase.Split(New Char() {"#"c})
            If v_array_inSearch.Count > 0 Then
                v_int_first_in = 0
                v_int_last_in = v_array_inSearch.Count - 1

                ' A leading '{' or '}' marks a delimiter rather than an item. TrimStart removes
                ' leading '{' and then '}', so {NAME= becomes the first phrase NAME= and the item
                ' range starts at index 1.
                If Strings.Left(v_array_inSearch(0), 1) = "{" Or Strings.Left(v_array_inSearch(0), 1) = "}" Then
                    v_string_first_phrase = v_array_inSearch(0).TrimStart("{")
                    v_string_first_phrase = v_string_first_phrase.TrimStart("}")
                    v_int_first_in = 1
                End If


                ' The same test on the last part: }END gives the last phrase END and drops that
                ' part from the range, so in the example the items tested are SMITH and JONES,
                ' indices 1 and 2.
                If Strings.Left(v_array_inSearch(v_int_last_in), 1) = "{" Or Strings.Left(v_array_inSearch(v_int_last_in), 1) = "}" Then
                    v_string_last_phrase = v_array_inSearch(v_int_last_in).TrimStart("{")
                    v_string_last_phrase = v_string_last_phrase.TrimStart("}")
                    v_int_last_in = v_int_last_in - 1
                End If

            End If
        End If

        ' Put file name and folder to search into an object.
        st_text_to_search = New IO.StreamReader(v_string_file_list)

        ' A failure to open Temp.txt is rethrown to the caller, unlike errors during the search
        ' itself, which the Catch below only logs.
        Try
            sw_result_temp = New IO.StreamWriter("C:\FileFilter\" & gv_folder & "\Temp.txt", True)
        Catch
            ' The Finally below does not run yet, so the streams opened above are closed here.
            st_text_to_search.Close()
            If CheckBox_Display_First_Match_All.Checked = True Then sw_display_First_Match_All.Close()
            Throw
        End Try

        ' Everything up to the end of the term loop is covered by the Catch and Finally below,
        ' including the Exit Sub paths taken on gv_stop, which still run Finally and close the
        ' streams.
        Try
            'lp-39 Case Sensitivity.
            If CheckBox_Case_Sensitive.Checked = False Then
                ' When case is ignored, the upper-cased copy is what gets searched. v_txt itself
                ' is still used for finding line feeds and cutting lines, so the text shown keeps
                ' its original case.
                v_string_upper = UCase(v_txt)
            End If

            If CheckBox_Display_File_Name.Checked = True Then
                v_int_display_file_name = 1
            End If

            ' v_output_to_file sends hits to Temp.txt and Label_Matches_Count_Temp instead of
            ' ListBox_Results and Label_Matches_Count.
            If v_output_to_file = True Then
                MatchesOff()
            Else
                MatchesOn()
            End If

            Label_Searching_For.Visible = True

            ' A backward search walks from the end of the text toward its start, resuming before
            ' each hit's line instead of after it.
            If CheckBox_SearchBackwards.Checked = True Then
                v_backwards = True
            End If

            Do
                ' Reset for each term; only the already-found check below clears it, and then the
                ' term gets no search at all.
                v_bln_continue_search = True

                ' Get the next line from the input file.
                v_string_ucase_input_line = st_text_to_search.ReadLine()
                v_bool_close_enough = True

                If v_bool_close_enough = True Then
                    ' The label keeps the raw term from before upper-casing. Later code reads the
                    ' label back to write the <Found> and <Not Found> lines and the Notfound file,
                    ' so the term appears there as typed in the list.
                    Label_Searching_For.Text = v_string_ucase_input_line

                    DoEvents()

                    If CheckBox_Case_Sensitive.Checked = False Then
                        v_string_ucase_input_line = UCase(v_string_ucase_input_line)
                    End If

                    int_length_of_string_to_search = Len(v_txt)
                    'lp-65 Avoid deletion of last character when in the last record with only one character.
                    If int_length_of_string_to_search = 0 Then
                        int_length_of_string_to_search = 1
                    End If

                    v_string_new_search_string = ""

                    If v_backwards = True Then
                        ' A backward search starts from the end of the text and a forward one from
                        ' position 0; the miss branch uses these start values to tell a term's
                        ' first pass from later ones.
                        v_int_position_new_search = int_length_of_string_to_search
                    Else
                        v_int_position_new_search = 0
                    End If

                    v_boolFirstMatchFound = True

                    ' When first-match output goes to a file, a term already in v_list_items_found
                    ' is skipped. The check is a substring search on that untyped parameter, so a
                    ' term contained in any earlier listed term is skipped as well.
                    If v_output_to_file = True And v_first_find = True _
                   And v_list_items_found <> "" _
                   And CheckBox_Display_First_Match.Checked = True _
                   And CheckBox_Display_First_Match_All.Checked = False _
                    Then
                        If v_list_items_found.Indexof(v_string_ucase_input_line, 0) > -1 Then
                            v_bln_continue_search = False
                        End If
                    End If

                    If v_bln_continue_search = True Then
                        ' One pass per occurrence of the term; the loop ends when a pass misses,
                        ' reaches the end of the text, takes the single allowed first match, or
                        ' sees gv_stop.
                        Do
                            If CheckBox_Case_Sensitive.Checked = False Then
                                If v_backwards = False Then
                                    ' When case is ignored, the upper-cased text copy is compared
                                    ' with the upper-cased term; the case-sensitive branch below
                                    ' compares the raw text with the raw term.
                                    v_int_position_found = v_string_upper.IndexOf(v_string_ucase_input_line, v_int_position_new_search)
                                Else
                                    v_int_position_found = v_string_upper.LastIndexOf(v_string_ucase_input_line, v_int_position_new_search)
                                End If
                            Else
                                If v_backwards = False Then
                                    'lp-39 Case Sensitivity.
                                    v_int_position_found = v_txt.IndexOf(v_string_ucase_input_line, v_int_position_new_search)
                                Else
                                    v_int_position_found = v_txt.LastIndexOf(v_string_ucase_input_line, v_int_position_new_search)
                                End If
                            End If

                            ' v_bln_found doubles as the loop condition, so a miss here ends this
                            ' term's passes after the miss handling below.
                            If v_int_position_found > -1 Then
                                v_bln_found = True
                            Else
                                v_bln_found = False
                            End If

                            If v_bln_found = True Then
                                'The first thing to do after finding the search string is to find the end of
                                'the found line.
                                v_int_match_field_position = v_txt.IndexOf(ControlChars.Lf, v_int_position_found)
                                'This next statement in case there are no more line feed characters in the file.
                                If v_int_match_field_position < v_int_position_found Then v_int_match_field_position = int_length_of_string_to_search

                                ' The cut is taken from v_txt between the hit and the line end
                                ' found above. All filters below test this text, and it is what is
                                ' shown for the hit.
                                v_string_new_search_string = TrimString(v_txt, v_int_position_found, v_int_match_field_position)
                                ' Kept as the point a backward search resumes from; later steps in
                                ' a pass overwrite it with the start of the last line they cut.
                                v_int_original_match_position = v_int_position_found

                                v_bln_exact_word = True
                                ' With exact matching, the cut text minus trailing white space
                                ' must be as long as the term. For the term ABC (3 characters), a
                                ' cut of 'ABC  ' passes and 'ABCD' fails; a term with trailing
                                ' spaces is compared after trimming them too.
                                If CheckBox_Exact_Match.Checked = True Then
                                    If Len(v_string_ucase_input_line.TrimEnd()) = Len(v_string_ucase_input_line) Then
                                        If Len(v_string_new_search_string.TrimEnd) <> Len(v_string_ucase_input_line) Then
                                            v_bln_exact_word = False
                                        End If
                                    Else
                                        If Len(v_string_new_search_string.TrimEnd) <> Len(v_string_ucase_input_line.TrimEnd()) Then
                                            v_bln_exact_word = False
                                        End If
                                    End If
                                End If

                                ' First phrase filter, driven by Button_Include1. v_bln_exact_word
                                ' is the overall accept flag, so and/exclude can only clear it,
                                ' while the list modes set it afresh.
                                If v_string_include_phrase <> "" Then
                                    v_string_search_string2 = UCase(v_string_new_search_string)

                                    ' A case-sensitive search tests the raw cut line; otherwise
                                    ' the upper-cased copy is tested against the upper-cased
                                    ' phrase.
                                    If v_bln_include = "and" Or v_bln_include = "exclude" Then
                                        If CheckBox_Case_Sensitive.Checked = False Then
                                            v_int_positionfound = v_string_search_string2.IndexOf(v_string_include_phrase)
                                        Else
                                            v_int_positionfound = v_string_new_search_string.IndexOf(v_string_include_phrase)
                                        End If
                                        ' And binds tighter than Or, so the hit is rejected when
                                        ' the phrase is missing in 'and' mode or present in
                                        ' 'exclude' mode.
                                        If v_int_positionfound = -1 And v_bln_include = "and" _
                                        Or v_int_positionfound > -1 And v_bln_include = "exclude" Then
                                            v_bln_exact_word = False
                                        End If
                                    Else
                                        ' Do the a search of the inslist array.
                                        If v_int_last_in >= v_int_first_in Then

                                            ' Default verdict before any item is tried: excList
                                            ' accepts unless an item is found, incList rejects
                                            ' unless one is found.
                                            If v_bln_include = "excList" Then
                                                v_bln_exact_word = True
                                            Else
                                                v_bln_exact_word = False
                                            End If

                                            ' If there is some text that can be used for "inslist" initialization, initialize.
                                            If v_string_first_phrase <> "" Then
                                                If CheckBox_Case_Sensitive.Checked = False Then
                                                    v_field_pos = v_string_search_string2.IndexOf(v_string_first_phrase)
                                                Else
                                                    v_field_pos = v_string_new_search_string.IndexOf(v_string_first_phrase)
                                                End If
                                                ' The last phrase is sought after the end of the
                                                ' first one; with NAME= found at 4, the last-phrase
                                                ' search starts at 4 + 5 = 9.
                                                v_int_last_rec_pos = v_field_pos + Len(v_string_first_phrase)
                                                ' A line without the first phrase is searched for the
                                                ' last phrase from its start, not past its end.
                                                If v_field_pos < 0 Then v_int_last_rec_pos = 0
                                            Else
                                                v_field_pos = 0
                                                v_int_last_rec_pos = 0
                                            End If

                                            If v_string_last_phrase <> "" Then
                                                If CheckBox_Case_Sensitive.Checked = False Then
                                                    v_int_second_field_pos = v_string_search_string2.IndexOf(v_string_last_phrase, v_int_last_rec_pos)
                                                Else
                                                    v_int_second_field_pos = v_string_new_search_string.IndexOf(v_string_last_phrase, v_int_last_rec_pos)
                                                End If
                                            Else
                                                ' Without a last phrase, the item window reaches to
                                                ' the end of the cut line.
                                                v_int_second_field_pos = Len(v_string_new_search_string)
                                            End If

                                            ' Only do a "close enough search" if the phrases were found.
                                            If v_field_pos > -1 And v_int_second_field_pos > -1 Then
                                                ' Items are sought from the end of the first phrase
                                                ' (9 in the example) and must begin before the last
                                                ' phrase's position. If either delimiter is missing
                                                ' the item loop is skipped, so excList keeps the hit
                                                ' and incList drops it.
                                                If v_string_first_phrase <> "" Then
                                                    v_field_pos = v_field_pos + Len(v_string_first_phrase)
                                                End If
                                                For v_counter3 = v_int_first_in To v_int_last_in
                                                    v_str_in_find_this_string = v_array_inSearch(v_counter3)

                                                    ' The item * stands for the current term, so the
                                                    ' window is searched for the term itself.
                                                    If v_str_in_find_this_string = "*" Then
                                                        v_str_in_find_this_string = v_string_ucase_input_line
                                                    End If

                                                    If CheckBox_Case_Sensitive.Checked = False Then
                                                        v_int_positionfound = v_string_search_string2.IndexOf(v_str_in_find_this_string, v_field_pos)
                                                    Else
                                                        v_int_positionfound = v_string_new_search_string.IndexOf(v_str_in_find_this_string, v_field_pos)
                                                    End If

                                                    ' The first item found inside the window settles the
                                                    ' verdict: in excList mode it rejects the hit and
                                                    ' ends the loop.
                                                    If v_int_positionfound > -1 And v_int_positionfound < v_int_second_field_pos _
                                                    And v_bln_include = "excList" Then
                                                        v_bln_exact_word = False
                                                        Exit For
                                                    End If

                                                    ' In incList mode the first item inside the window
                                                    ' accepts the hit and ends the loop.
                                                    If v_int_positionfound > -1 And v_int_positionfound < v_int_second_field_pos _
                                                    And v_bln_include = "incList" Then
                                                        v_bln_exact_word = True
                                                        Exit For
                                                    End If
                                                Next v_counter3
                                            End If
                                        End If
                                    End If
                                End If

                                ' Second phrase filter, driven by Button_Include2. It always tests
                                ' the upper-cased cut line, while the phrase was upper-cased only
                                ' when case is ignored.
                                If v_string_include_phrase1 <> "" Then
                                    v_string_search_string2 = UCase(v_string_new_search_string)
                                    v_int_positionfound = v_string_search_string2.IndexOf(v_string_include_phrase1)
                                    If v_int_positionfound = -1 And v_bln_include_matching_lines_heading = "and" _
                                    Or v_int_positionfound > -1 And v_bln_include_matching_lines_heading = "exclude" Then
                                        v_bln_exact_word = False
                                    End If
                                End If
                                '****************************************
                                ' Display info.
                                '****************************************
                                If v_bln_exact_word = True Then
                                    ' The accepted term is appended with CRLF to the ByRef list,
                                    ' which is what the already-found skip above checks in later
                                    ' calls that receive the same list.
                                    If v_output_to_file = True And v_first_find = True Then
                                        v_list_items_found &= v_string_ucase_input_line & vbCrLf
                                    End If

                                    If v_output_to_file = True Then
                                        ' Counters are kept as label text and parsed with CDbl, so
                                        ' each label must hold a number or the conversion throws
                                        ' into the Catch below.
                                        Label_Matches_Count_Temp.Text = CStr(CDbl(Label_Matches_Count_Temp.Text) + 1)
                                    End If

                                    If v_output_to_file = False Then
                                        Label_Matches_Count.Text = CStr(CDbl(Label_Matches_Count.Text) + 1)

                                        ' The header goes out before the first accepted hit, in
                                        ' this order: a blank separator when the list box has
                                        ' items and separators are on, the info text, the
                                        ' directory when both directory boxes are ticked, then the
                                        ' file name.
                                        If v_int_display_file_name = 1 Then
                                            If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                If ListBox_Results.Items.Count > 0 And v_bool_mark_only = True Then
                                                    ListBox_Results.Items.Add("")
                                                End If
                                                If v_info_to_display <> "" Then ListBox_Results.Items.Add(v_info_to_display)
                                                If CheckBox_Search_Directory.Checked = True _
                                            And CheckBox_Display_Directory_Path.Checked = True Then
                                                    ListBox_Results.Items.Add(v_directory_to_display)
                                                End If
                                                If v_file_to_display <> "" Then ListBox_Results.Items.Add(v_file_to_display)
                                                v_int_display_file_name = 0
                                            Else
                                                ' Single-line mode adds the header only to an empty
                                                ' builder, with each part except the file name
                                                ' ending in '|'.
                                                If sb_Results_All_In_One.Length = 0 Then
                                                    If v_info_to_display <> "" Then sb_Results_All_In_One.Append(v_info_to_display & "|")
                                                    If CheckBox_Search_Directory.Checked = True _
                                                        And CheckBox_Display_Directory_Path.Checked = True _
                                                        Then sb_Results_All_In_One.Append(v_directory_to_display & "|")
                                                    If v_file_to_display <> "" Then sb_Results_All_In_One.Append(v_file_to_display)
                                                End If
                                            End If
                                        End If

                                        ' Compared by raw term, so repeated hits of one term give
                                        ' a single <Found> line; CheckBox_Display_Found leaves out
                                        ' the term and shows only the tag.
                                        If CheckBox_Display_Item_Found.Checked = True Then
                                            'lp-72 Only display found candidate once.
                                            If Label_Searching_For.Text <> v_string_last_in_first_found Then
                                                If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                    If CheckBox_Display_Found.Checked = False Then
                                                        ListBox_Results.Items.Add(Label_Searching_For.Text & ",<Found>")
                                                    Else
                                                        ListBox_Results.Items.Add("<Found>")
                                                    End If
                                                Else
                                                    If CheckBox_Display_Found.Checked = False Then
                                                        sb_Results_All_In_One.Append(Label_Searching_For.Text & ",<Found>|")
                                                    Else
                                                        sb_Results_All_In_One.Append("<Found>|")
                                                    End If
                                                End If
                                                v_string_last_in_first_found = Label_Searching_For.Text
                                            End If
                                        End If

                                    End If

                                    ' Markers are upper-cased: the start marker is matched
                                    ' ignoring case, and the end marker is compared against
                                    ' upper-cased lines. If only one is typed, the empty one is
                                    ' filled from the term, and because these variables are not
                                    ' reset between terms the value then stays.
                                    If ComboBox_Start_Of_Record.Text <> "" Then
                                        v_string_record_start = UCase(ComboBox_Start_Of_Record.Text)
                                    End If

                                    If ComboBox_End_Of_Record.Text <> "" Then
                                        v_string_record_end = UCase(ComboBox_End_Of_Record.Text)
                                    End If

                                    If v_string_record_start <> "" And v_string_record_end = "" Then
                                        v_string_record_end = UCase(v_string_ucase_input_line)
                                    End If

                                    If v_string_record_end <> "" And v_string_record_start = "" Then
                                        v_string_record_start = UCase(v_string_ucase_input_line)
                                    End If

                                    If v_string_record_start <> "" Then
                                        ' Saved hit start and line end; the record walk overwrites
                                        ' both working positions, and these copies restore them if
                                        ' the record does not reach the hit.
                                        v_int_position_first_in = v_int_position_found
                                        v_int_position_last_in = v_int_match_field_position

                                        ' A hit at position 2 or less is taken as its own record
                                        ' start. Otherwise the start marker is sought backward
                                        ' from the end of the matched line, so a marker on that
                                        ' line itself counts.
                                        v_int_position_new_search = v_int_position_found - 2

                                        If v_int_position_new_search > 0 Then
                                            If CheckBox_Case_Sensitive.Checked = True Then
                                                ' The marker was upper-cased, so in the original text
                                                ' it is matched regardless of case, as the end marker is.
                                                v_int_position_found = v_txt.LastIndexOf(v_string_record_start, v_int_match_field_position, StringComparison.OrdinalIgnoreCase)
                                            Else
                                                v_int_position_found = v_string_upper.LastIndexOf(v_string_record_start, v_int_match_field_position)
                                            End If
                                        End If

                                        ' When no marker lies before the hit, the record starts at
                                        ' the beginning of the text.
                                        If v_int_position_found < 0 Then v_int_position_found = 0
                                        v_int_original_match_position = v_int_position_found - 1

                                        v_int_match_field_position = v_txt.IndexOf(ControlChars.Lf, v_int_position_found)
                                        ' A record start on the last line, with no line feed after
                                        ' it, ends at the end of the text.
                                        If v_int_match_field_position < v_int_position_found Then v_int_match_field_position = int_length_of_string_to_search

                                        ' With CheckBox_Do_Not_Display_Found_Line ticked, nothing
                                        ' of the record is printed, but the walk below still runs
                                        ' so the positions move past the record.
                                        If CheckBox_Do_Not_Display_Found_Line.Checked = False Then
                                            If CheckBox_RecStart_RecEnd_Labels.Checked = True Then
                                                If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                    If v_output_to_file = False Then
                                                        ListBox_Results.Items.Add("<RECORD START>")
                                                    Else
                                                        sw_result_temp.Write("<RECORD START>" & Chr(13) & Chr(10))
                                                    End If
                                                Else
                                                    If sb_Results_All_In_One.Length > 0 Then
                                                        sb_Results_All_In_One.Append("|")
                                                    End If
                                                    sb_Results_All_In_One.Append("<RECORD START>")
                                                End If
                                            End If

                                            '****************************************************************************************
                                            ' Display the lines before the found record.
                                            '****************************************************************************************
                                            If NumericUpDown_Lines_Before.Value > 0 Then
                                                ' The walk counts from the 1-based start of the line
                                                ' holding the marker, as TrimString leaves a line start.
                                                v_int_lines_before_temp = v_txt.LastIndexOf(ControlChars.Lf, v_int_position_found) + 2
                                                ' Counts the filled slots; slot k holds the k-th
                                                ' line back from the record start line.
                                                int_counter_lines_before_in_array = 0
                                                ' The walk stops early at the start of the text. An
                                                ' exit on gv_stop leaves through Exit Sub, so
                                                ' Finally still closes the streams, but builder
                                                ' content is not flushed.
                                                For int_counter1 = 1 To Convert.ToInt16(NumericUpDown_Lines_Before.Value)
                                                    If gv_stop = True Then
                                                        Exit Sub
                                                    End If
                                                    v_int_lines_before_temp2 = v_int_lines_before_temp - 2
                                                    If v_int_lines_before_temp2 > 0 Then
                                                        v_int_lines_before_temp = v_txt.LastIndexOf(ControlChars.Lf, v_int_lines_before_temp2)
                                                    End If

                                                    If v_int_lines_before_temp2 <= 0 Then Exit For

                                                    v_int_field_position = v_int_lines_before_temp2

                                                    If v_int_lines_before_temp > v_int_field_position Then
                                                        v_int_lines_before_temp = 0
                                                    End If

                                                    v_string_data_this_record = TrimString(v_txt, v_int_lines_before_temp, v_int_field_position)
                                                    v_int_original_match_position = v_int_lines_before_temp
                                                    v_array_lines_before(int_counter1) = v_string_data_this_record

                                                    int_counter_lines_before_in_array = int_counter_lines_before_in_array + 1

                                                Next int_counter1

                                                ' Slots are printed from the farthest back to the
                                                ' nearest, so the context lines appear in text order
                                                ' ahead of the record start line.
                                                For int_counter4 = int_counter_lines_before_in_array To 1 Step -1
                                                    If gv_stop = True Then
                                                        Exit Sub
                                                    End If

                                                    If v_array_lines_before(int_counter4) <> "" Then

                                                        If CheckBox_Indent.Checked = True Then
                                                            ' When indenting is on, ' <B> ' tags lines shown
                                                            ' before a hit and ' <A> ' tags lines after it.
                                                            v_array_lines_before(int_counter4) = " <B> " & v_array_lines_before(int_counter4)
                                                        End If

                                                        If CheckBox_Do_Not_Display_Found_Line.Checked = False Then

                                                            ' Each context line passes MatchList on its own, so
                                                            ' single lines can be left out of the block.
                                                            v_do_not_display_found_line = MatchList(v_array_lines_before(int_counter4))

                                                            If v_do_not_display_found_line = True Then
                                                                If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                                    If v_output_to_file = False Then
                                                                        ListBox_Results.Items.Add(v_array_lines_before(int_counter4))
                                                                    Else
                                                                        sw_result_temp.Write(v_array_lines_before(int_counter4) & Chr(13) & Chr(10))
                                                                    End If
                                                                Else
                                                                    If sb_Results_All_In_One.Length > 0 Then
                                                                        sb_Results_All_In_One.Append("|")
                                                                    End If
                                                                    ' The trailing carriage return is dropped before
                                                                    ' joining, so the '|'-joined line carries no CR.
                                                                    sb_Results_All_In_One.Append(v_array_lines_before(int_counter4).TrimEnd(ControlChars.Cr))
                                                                End If
                                                            End If
                                                        End If
                                                    End If

                                                Next int_counter4

                                            End If

                                            ' The record start line comes after its context lines
                                            ' and passes MatchList like them.
                                            v_string_data_this_record = TrimString(v_txt, v_int_position_found, v_int_match_field_position)
                                            v_int_original_match_position = v_int_position_found
                                            v_do_not_display_found_line = MatchList(v_string_data_this_record)


                                            If v_do_not_display_found_line = True Then
                                                If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                    If v_output_to_file = False Then
                                                        ListBox_Results.Items.Add(v_string_data_this_record)
                                                    Else
                                                        sw_result_temp.Write(v_string_data_this_record & Chr(13) & Chr(10))
                                                    End If
                                                Else
                                                    If sb_Results_All_In_One.Length > 0 Then
                                                        sb_Results_All_In_One.Append("|")
                                                    End If
                                                    sb_Results_All_In_One.Append(v_string_data_this_record.TrimEnd(ControlChars.Cr))
                                                End If
                                            End If

                                        End If

                                        DoEvents()
                                        ' Walks line by line after the start line until a line
                                        ' holding the end marker has been read or the text ends.
                                        ' The marker line is printed too, because the flag is only
                                        ' tested at the bottom of the loop.
                                        v_bln_record_end_found = False
                                        Do
                                            If gv_stop = True Then
                                                Exit Sub
                                            End If

                                            ' Each step starts two characters past the previous
                                            ' line's line feed.
                                            v_int_position_new_search = v_int_match_field_position + 2

                                            ' Clamping to the text length turns a step past the
                                            ' end into the end-of-record case below.
                                            If v_int_position_new_search > int_length_of_string_to_search Then v_int_position_new_search = int_length_of_string_to_search

                                            If v_int_position_new_search < int_length_of_string_to_search Then
                                                v_int_position_found = v_int_position_new_search

                                                v_int_match_field_position = v_txt.IndexOf(ControlChars.Lf, v_int_position_new_search)

                                                If v_int_match_field_position < v_int_position_found Then
                                                    v_int_match_field_position = int_length_of_string_to_search
                                                End If

                                                v_string_this_record_string = TrimString(v_txt, v_int_position_found, v_int_match_field_position)
                                                v_string_save_find_this_big = UCase(v_string_this_record_string)

                                                ' The end-marker test ignores case, since the
                                                ' upper-cased line is compared with the upper-cased
                                                ' marker.
                                                If v_string_save_find_this_big.IndexOf(v_string_record_end) > -1 Then
                                                    v_bln_record_end_found = True
                                                End If


                                                If CheckBox_Do_Not_Display_Found_Line.Checked = False Then

                                                    v_do_not_display_found_line = MatchList(v_string_this_record_string)

                                                    If v_do_not_display_found_line = True Then

                                                        If v_output_to_file = False Then
                                                            If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                                ListBox_Results.Items.Add(v_string_this_record_string)
                                                            Else
                                                                If sb_Results_All_In_One.Length > 0 Then
                                                                    sb_Results_All_In_One.Append("|")
                                                                End If
                                                                sb_Results_All_In_One.Append(v_string_this_record_string.TrimEnd(ControlChars.Cr))
                                                            End If
                                                        Else
                                                            If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                                sw_result_temp.Write(v_string_this_record_string & Chr(13) & Chr(10))
                                                            Else
                                                                If sb_Results_All_In_One.Length > 0 Then
                                                                    sb_Results_All_In_One.Append("|")
                                                                End If
                                                                sb_Results_All_In_One.Append(v_string_this_record_string.TrimEnd(ControlChars.Cr))

                                                            End If
                                                        End If

                                                    End If
                                                End If
                                            Else
                                                ' Reaching the end of the text closes the record
                                                ' even when no end marker was seen.
                                                v_bln_record_end_found = True
                                            End If

                                            DoEvents()

                                        Loop Until v_bln_record_end_found = True

                                        ' v_int_position_found now holds the start of the last
                                        ' line read. If that is at or after the hit, the record
                                        ' covered it and the plain matched line is suppressed.
                                        ' Otherwise the record ended before the hit, or read no
                                        ' line, and the saved hit bounds are restored.
                                        If v_int_position_found >= v_int_position_first_in Then
                                            v_boolFirstMatchFound = False
                                            v_first_find = True
                                        Else
                                            v_int_position_found = v_int_position_first_in
                                            v_int_match_field_position = v_int_position_last_in
                                        End If

                                        ' The closing label goes through the same three routes as
                                        ' the opening one: list box, Temp.txt, or builder.
                                        If CheckBox_RecStart_RecEnd_Labels.Checked = True Then
                                            If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                If v_output_to_file = False Then
                                                    ListBox_Results.Items.Add("<RECORD END>")
                                                Else
                                                    sw_result_temp.Write("<RECORD END>" & Chr(13) & Chr(10))
                                                End If
                                            Else
                                                If sb_Results_All_In_One.Length > 0 Then
                                                    sb_Results_All_In_One.Append("|")
                                                End If
                                                sb_Results_All_In_One.Append("<RECORD END>")
                                            End If
                                        End If

                                    End If

                                    ' These lines-before steps run only when no record marker is
                                    ' typed. Record mode prints its own lines before the record
                                    ' start.
                                    If NumericUpDown_Lines_Before.Value > 0 And v_string_record_start = "" Then
                                        ' Without record markers, the walk starts from the hit
                                        ' itself. For example, a hit at 8 in aa CR LF bb CR LF cc
                                        ' steps back to 6 (the CR ending bb), finds the line feed
                                        ' at 3, and fills slot 1 with the span from 3 to 6.
                                        v_int_lines_before_temp = v_int_position_found
                                        int_counter_lines_before_in_array = 0
                                        For int_counter1 = 1 To Convert.ToInt16(NumericUpDown_Lines_Before.Value)
                                            If gv_stop = True Then
                                                Exit Sub
                                            End If
                                            ' Two back from the current point steps over a line's
                                            ' CR LF ending; a result of zero or less means the
                                            ' start of the text has been reached and ends the
                                            ' walk.
                                            v_int_lines_before_temp2 = v_int_lines_before_temp - 2

                                            If v_int_lines_before_temp2 > 0 Then
                                                v_int_lines_before_temp = v_txt.LastIndexOf(ControlChars.Lf, v_int_lines_before_temp2)
                                            End If

                                            If v_int_lines_before_temp2 <= 0 Then Exit For

                                            v_int_field_position = v_int_lines_before_temp2

                                            If v_int_lines_before_temp > v_int_field_position Then
                                                v_int_lines_before_temp = 0
                                            End If

                                            v_string_data_this_record = TrimString(v_txt, v_int_lines_before_temp, v_int_field_position)
                                            v_int_original_match_position = v_int_lines_before_temp
                                            v_array_lines_before(int_counter1) = v_string_data_this_record

                                            int_counter_lines_before_in_array = int_counter_lines_before_in_array + 1

                                        Next int_counter1

                                        For int_counter4 = int_counter_lines_before_in_array To 1 Step -1
                                            If gv_stop = True Then
                                                Exit Sub
                                            End If

                                            If v_array_lines_before(int_counter4) <> "" Then

                                                If CheckBox_Indent.Checked = True Then
                                                    v_array_lines_before(int_counter4) = " <B> " & v_array_lines_before(int_counter4)
                                                End If

                                                If CheckBox_Do_Not_Display_Found_Line.Checked = False Then

                                                    v_do_not_display_found_line = MatchList(v_array_lines_before(int_counter4))

                                                    If v_do_not_display_found_line = True Then
                                                        If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                            If v_output_to_file = False Then
                                                                ListBox_Results.Items.Add(v_array_lines_before(int_counter4))
                                                            Else
                                                                sw_result_temp.Write(v_array_lines_before(int_counter4) & Chr(13) & Chr(10))
                                                            End If
                                                        Else
                                                            If sb_Results_All_In_One.Length > 0 Then
                                                                sb_Results_All_In_One.Append("|")
                                                            End If
                                                            sb_Results_All_In_One.Append(v_array_lines_before(int_counter4).TrimEnd(ControlChars.Cr))
                                                        End If
                                                    End If
                                                End If
                                            End If

                                        Next int_counter4
                                    End If

                                    ' The matched line is shown only if MatchList accepts it and,
                                    ' in record mode, only if the record did not already cover it.
                                    v_do_not_display_found_line = MatchList(v_string_new_search_string)

                                    If v_do_not_display_found_line = True Then
                                        If v_output_to_file = False Then
                                            If v_boolFirstMatchFound = True Then
                                                'This is to prevent the listbox_results from overfilling with all the matches.
                                                If Len(v_string_new_search_string) > 4600 Then
                                                    v_string_new_search_string = Strings.Left(v_string_new_search_string, 4600)
                                                End If
                                                ' v_first_find is ByRef, so the caller learns that
                                                ' at least one hit was shown or written.
                                                v_first_find = True
                                                If CheckBox_Do_Not_Display_Found_Line.Checked = False Then

                                                    If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                        ListBox_Results.Items.Add(v_string_new_search_string)
                                                    Else
                                                        If sb_Results_All_In_One.Length > 0 Then
                                                            sb_Results_All_In_One.Append("|")
                                                        End If
                                                        sb_Results_All_In_One.Append(v_string_new_search_string.TrimEnd(ControlChars.Cr))
                                                    End If

                                                End If

                                            End If
                                        Else
                                            ' File mode writes the matched line to Temp.txt
                                            ' without the 4600-character cut used for the list
                                            ' box.
                                            If v_boolFirstMatchFound = True Then
                                                If CheckBox_Do_Not_Display_Found_Line.Checked = False Then
                                                    If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                        sw_result_temp.Write(v_string_new_search_string & Chr(13) & Chr(10))
                                                    Else
                                                        If sb_Results_All_In_One.Length > 0 Then
                                                            sb_Results_All_In_One.Append("|")
                                                        End If
                                                        sb_Results_All_In_One.Append(v_string_new_search_string.TrimEnd(ControlChars.Cr))
                                                    End If
                                                End If
                                                v_first_find = True
                                            End If
                                        End If

                                    End If

                                    ' Lines after start from v_int_match_field_position, which is
                                    ' the end of the matched line, or of the record when the
                                    ' record covered the hit. Each pass moves it forward, and a
                                    ' forward search later resumes from there.
                                    If NumericUpDown_Lines_After.Value > 0 Then
                                        For int_counter1 = 1 To Convert.ToInt16(NumericUpDown_Lines_After.Value)
                                            If gv_stop = True Then
                                                Exit Sub
                                            End If

                                            ' Two past the last line feed, clamped to the text
                                            ' length, so the step cannot run past the end.
                                            v_int_position_new_search = v_int_match_field_position + 2

                                            If v_int_position_new_search > int_length_of_string_to_search Then v_int_position_new_search = int_length_of_string_to_search

                                            v_int_position_found = v_txt.IndexOf(ControlChars.Lf, v_int_position_new_search)
                                            ' The last line may have no line feed; it ends at the
                                            ' end of the text.
                                            If v_int_position_found < 0 And v_int_position_new_search < int_length_of_string_to_search Then v_int_position_found = int_length_of_string_to_search

                                            ' Past the end of the text there is no further line, so
                                            ' the loop stops early.
                                            If v_int_position_found < 0 Then Exit For

                                            v_int_match_field_position = v_txt.IndexOf(ControlChars.Lf, v_int_position_found)

                                            If v_int_match_field_position < v_int_position_found Then
                                                v_int_match_field_position = int_length_of_string_to_search
                                            End If

                                            ' Empty cuts are skipped but still count toward the
                                            ' requested number of lines.
                                            v_string_this_record_string = TrimString(v_txt, v_int_position_found, v_int_match_field_position)

                                            If v_string_this_record_string <> "" Then

                                                If CheckBox_Indent.Checked = True Then
                                                    v_string_this_record_string = " <A> " & v_string_this_record_string
                                                End If

                                                If CheckBox_Do_Not_Display_Found_Line.Checked = False Then

                                                    v_do_not_display_found_line = MatchList(v_string_this_record_string)

                                                    If v_do_not_display_found_line = True Then
                                                        If CheckBox_ResultsOnSingleLine.Checked = False Then
                                                            If v_output_to_file = False Then
                                                                ListBox_Results.Items.Add(v_string_this_record_string)
                                                            Else
                                                                sw_result_temp.Write(v_string_this_record_string & Chr(13) & Chr(10))
                                                            End If
                                                        Else
                                                            If sb_Results_All_In_One.Length > 0 Then
                                                                sb_Results_All_In_One.Append("|")
                                                            End If
                                                            sb_Results_All_In_One.Append(v_string_this_record_string.TrimEnd(ControlChars.Cr))
                                                        End If
                                                    End If
                                                End If
                                            End If

                                        Next int_counter1
                                    End If

                                End If

                            Else
                                ' A backward miss at the very start is reset to 0, so the
                                ' not-found test below, which checks for position 0, works in both
                                ' directions.
                                If v_backwards = True Then
                                    If v_int_position_new_search = int_length_of_string_to_search Then v_int_position_new_search = 0
                                End If


                                ' A term is reported as not found only when its first pass misses,
                                ' never after an earlier pass of that term hit, and only in
                                ' list-box mode.
                                If CheckBox_Include_Not_Found.Checked = True And v_int_position_new_search = 0 And _
                                    v_output_to_file = False Then
                                    ' Same header sequence as on the hit path, so a file whose
                                    ' terms all miss still gets its header before the not-found
                                    ' lines.
                                    If v_int_display_file_name = 1 Then
                                        If CheckBox_ResultsOnSingleLine.Checked = False Then
                                            If ListBox_Results.Items.Count > 0 And v_bool_mark_only = True Then
                                                ListBox_Results.Items.Add("")
                                            End If
                                            If v_info_to_display <> "" Then ListBox_Results.Items.Add(v_info_to_display)
                                            If CheckBox_Search_Directory.Checked = True _
                                    And CheckBox_Display_Directory_Path.Checked = True Then
                                                ListBox_Results.Items.Add(v_directory_to_display)
                                            End If
                                            If v_file_to_display <> "" Then ListBox_Results.Items.Add(v_file_to_display)
                                        Else
                                            If sb_Results_All_In_One.Length = 0 Then
                                                If v_info_to_display <> "" Then sb_Results_All_In_One.Append(v_info_to_display & "|")
                                                If CheckBox_Search_Directory.Checked = True _
                                    And CheckBox_Display_Directory_Path.Checked = True Then
                                                    sb_Results_All_In_One.Append(v_directory_to_display & "|")
                                                End If
                                                If v_file_to_display <> "" Then sb_Results_All_In_One.Append(v_file_to_display)
                                            End If
                                        End If

                                        v_int_display_file_name = 0
                                    End If

                                    ' The not-found line is the term followed by ',<Not Found>',
                                    ' or the bare tag when CheckBox_Display_Not_Found is ticked.
                                    If CheckBox_ResultsOnSingleLine.Checked = False Then
                                        If CheckBox_Display_Not_Found.Checked = False Then
                                            ListBox_Results.Items.Add(Label_Searching_For.Text & ",<Not Found>")
                                        Else
                                            ListBox_Results.Items.Add("<Not Found>")
                                        End If
                                    Else
                                        If sb_Results_All_In_One.Length > 0 Then
                                            sb_Results_All_In_One.Append("|")
                                        End If
                                        If CheckBox_Display_Not_Found.Checked = False Then
                                            sb_Results_All_In_One.Append(Label_Searching_For.Text & ",<Not Found>")
                                        Else
                                            sb_Results_All_In_One.Append("<Not Found>")
                                        End If
                                    End If
                                End If

                                ' Each missed pass writes the raw term to the Notfound file, one
                                ' term per line.
                                If CheckBox_Display_First_Match_All.Checked = True Then
                                    sw_display_First_Match_All.Write(Label_Searching_For.Text)
                                    sw_display_First_Match_All.WriteLine()
                                End If
                            End If

                            ' Reaching the limit on either counter sets gv_stop, which ends this
                            ' term's loop below and then the outer loop.
                            If NumericUpDown_LimitMatches.Value > 0 Then
                                If CDbl(Label_Matches_Count_Temp.Text) = NumericUpDown_LimitMatches.Value Then
                                    gv_stop = True
                                ElseIf CDbl(Label_Matches_Count.Text) = NumericUpDown_LimitMatches.Value Then
                                    gv_stop = True
                                End If
                            End If

                            ' A forward search resumes just past the end of the last line used. A
                            ' backward search resumes one before the start of the line used (which
                            ' TrimString leaves 1-based), and ends once that reaches the start of
                            ' the text, where nothing before the line used is left.
                            If v_backwards = False Then
                                v_int_position_new_search = v_int_match_field_position + 1
                            Else
                                v_int_position_new_search = v_int_original_match_position - 2
                                If v_int_position_new_search <= 0 Then
                                    v_int_position_new_search = 0
                                    v_bln_found = False
                                End If
                            End If
                            ' Reaching the end of the text ends the term. With
                            ' CheckBox_Display_First_Match, each term stops at its first accepted
                            ' hit, while rejected hits let the search go on.
                            If v_int_position_new_search >= int_length_of_string_to_search Then v_bln_found = False
                            If CheckBox_Display_First_Match.Checked = True And v_bln_exact_word = True Then v_bln_found = False
                            If gv_stop = True Then v_bln_found = False

                            ' Per-pass flush: each occurrence's pieces become one list or file
                            ' line, cut to 4600 characters.
                            If CheckBox_OneRecordPerLine.Checked = True Then
                                If sb_Results_All_In_One.Length > 0 Then
                                    v_string_record_all_in_one = sb_Results_All_In_One.ToString
                                    If Len(v_string_record_all_in_one) > 4600 Then
                                        v_string_record_all_in_one = Strings.Left(v_string_record_all_in_one, 4600)
                                    End If
                                    If v_output_to_file = False Then
                                        ListBox_Results.Items.Add(v_string_record_all_in_one)
                                    Else
                                        sw_result_temp.WriteLine(v_string_record_all_in_one)
                                    End If
                                    sb_Results_All_In_One.Length = 0
                                    v_string_record_all_in_one = ""
                                End If
                            End If

                            'lp-65 Avoid change of message "File search in progress" to "File search has ended" while listbox still being populated.
                            'lp-86 Need multiprocessors to avoid listbox populating freeze.
                            DoEvents()
                        Loop While v_bln_found = True

                        ' Otherwise a term's pieces from all its passes are flushed together as
                        ' one line once its loop ends.
                        If CheckBox_OneRecordPerLine.Checked = False Then
                            If sb_Results_All_In_One.Length > 0 Then
                                v_string_record_all_in_one = sb_Results_All_In_One.ToString
                                If Len(v_string_record_all_in_one) > 4600 Then
                                    v_string_record_all_in_one = Strings.Left(v_string_record_all_in_one, 4600)
                                End If
                                If v_output_to_file = False Then
                                    ListBox_Results.Items.Add(v_string_record_all_in_one)
                                Else
                                    sw_result_temp.WriteLine(v_string_record_all_in_one)
                                End If
                                sb_Results_All_In_One.Length = 0
                                v_string_record_all_in_one = ""
                            End If
                        End If

                    End If

                    DoEvents()

                    ' gv_stop or the end of the list file ends the outer loop. EndOfStream is
                    ' tested after the term has been searched, so the last term is searched too.
                    If gv_stop = True Then v_bln_file_end = True
                    If st_text_to_search.EndOfStream = True Then v_bln_file_end = True

                Else
                    v_bln_file_end = True
                End If


            Loop Until v_bln_file_end = True

        Catch ex As Exception
            ' Errors during the search are logged with the method name and not rethrown, so the
            ' caller carries on as after a normal search.
            ErrorLog("Search_File_Begin", ex.Message)
        Finally
            ' Runs on every exit from the Try, including Exit Sub, and closes each stream that was
            ' opened before the Try began.
            If CheckBox_Display_First_Match_All.Checked = True Then
                sw_display_First_Match_All.Close()
                sw_display_First_Match_All.Dispose()
            End If
            st_text_to_search.Close()
            st_text_to_search.Dispose()
            sw_result_temp.Close()
            sw_result_temp.Dispose()
            'lp-105 Close second tab phantom.
            v_txt = ""
            ' v_txt is ByRef, so clearing it also empties the caller's variable; the upper-cased
            ' copy is cleared along with it.
            v_string_upper = ""
        End Try

        ' Runs after normal completion or a logged error, but not after an Exit Sub on gv_stop.
        sb_Results_All_In_One = Nothing
    End Sub
End Class
