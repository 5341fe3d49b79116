' Appends a snapshot of the form's current settings to a macro file, one setting per line, so the
' settings can be read back later. Each line has three fields separated by "|": a short type code
' (CO, CH, CB, NU, TE, TB, DA or GV), the name of the control property or global variable, and its
' value as text. The shared flag gv_macro_use_saved_data decides whether the search-list and
' phrase boxes are recorded or replaced by the marker "¬". The file path comes from gv_folder. The
' grid step also overwrites the shared gv_FilterColumnsTickStatus as a side effect.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes settings in the fixed order of the statements below, so the file's line order matches
    ''' this order. All values are turned into text by VB string concatenation.
    ''' </summary>
    Private Sub Macro_Output_Data()
        Dim sw As StreamWriter
        Dim Days As Integer
        ' One buffer is shared by the email and FTP message bodies. Each use overwrites it only
        ' after the previous body has been written.
        Dim str_Email_Message As String = ""

        ' The root folder and the file name are fixed, so every call for the same gv_folder adds
        ' to the same file.
        Dim strFileNameOutput As String = ("C:\FileFilter\" & gv_folder & "\" & "NewMacro.ffm")
        ' With append set to True, existing content is kept and new lines go at the end, and a
        ' missing file is created. If the folder does not exist, the constructor throws before the
        ' Try, so the Finally is never reached and there is no writer to close.
        sw = New StreamWriter(strFileNameOutput, True)
        ' The Finally closes the file when a setting throws as well.
        Try

        ' Every setting uses the same two-step pattern: Write puts the "code|name|value" text,
        ' then WriteLine ends the line with the writer's newline. Dropping a WriteLine would join
        ' two settings on one line.
        sw.Write("CO|ComboBox_File_To_Search.Text|" & ComboBox_File_To_Search.Text)
        sw.WriteLine()

        ' When saved data is not wanted, "¬" is written instead of the box's text, so the macro
        ' records the marker and not the list currently shown. The two phrase boxes below follow
        ' the same rule.
        If gv_macro_use_saved_data = False Then
            sw.Write("CO|ComboBox_List_To_Find.Text|" & "¬")
            sw.WriteLine()
        Else
            sw.Write("CO|ComboBox_List_To_Find.Text|" & ComboBox_List_To_Find.Text)
            sw.WriteLine()
        End If

        sw.Write("CO|ComboBox_Search_File_Types.Text|" & ComboBox_Search_File_Types.Text)
        sw.WriteLine()

        ' Same rule as the list box: the first phrase box is recorded only when
        ' gv_macro_use_saved_data is True.
        If gv_macro_use_saved_data = False Then
            sw.Write("CO|ComboBox_Additional_Phrase.Text|" & "¬")
            sw.WriteLine()
        Else
            sw.Write("CO|ComboBox_Additional_Phrase.Text|" & ComboBox_Additional_Phrase.Text)
            sw.WriteLine()
        End If

        ' Same rule again, for the second phrase box.
        If gv_macro_use_saved_data = False Then
            sw.Write("CO|ComboBox_Additional_Phrase1.Text|" & "¬")
            sw.WriteLine()
        Else
            sw.Write("CO|ComboBox_Additional_Phrase1.Text|" & ComboBox_Additional_Phrase1.Text)
            sw.WriteLine()
        End If

        sw.Write("CO|ComboBox_Start_Of_Record.Text|" & ComboBox_Start_Of_Record.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_End_Of_Record.Text|" & ComboBox_End_Of_Record.Text)
        sw.WriteLine()
        ' Concatenating a Boolean gives "True" or "False", so check-box lines always end in one of
        ' those two words.
        sw.Write("CH|CheckBox_RecStart_RecEnd_Labels.Checked|" & CheckBox_RecStart_RecEnd_Labels.Checked)
        sw.WriteLine()
        ' NumericUpDown.Value is a Decimal, so its text follows the current culture's number
        ' format. For example, 3 is written as "3", and a fractional value uses the culture's
        ' decimal separator.
        sw.Write("NU|NumericUpDown_Lines_Before.Value|" & NumericUpDown_Lines_Before.Value)
        sw.WriteLine()
        sw.Write("CB|CheckBox_Indent.Checked|" & CheckBox_Indent.Checked)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Lines_After.Value|" & NumericUpDown_Lines_After.Value)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Search_Directory.Checked|" & CheckBox_Search_Directory.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Search_Sub_Directories.Checked|" & CheckBox_Search_Sub_Directories.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_File_Folder_List.Checked|" & CheckBox_File_Folder_List.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_CSV.Checked|" & CheckBox_CSV.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_MatchListLeftmost.Checked|" & CheckBox_MatchListLeftmost.Checked)
        sw.WriteLine()
        sw.Write("CO|ComboBox_MatchList.Text|" & ComboBox_MatchList.Text)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_LimitMatches.Value|" & NumericUpDown_LimitMatches.Value)
        sw.WriteLine()

        ' The marker is written for the case-sensitive flag in two cases: saved data is off, or
        ' the list box already holds "¬". For example, with saved data on but the list box showing
        ' "¬", this line still writes "¬" rather than True or False. VB's Or evaluates both sides
        ' here.
        If ComboBox_List_To_Find.Text = "¬" Or gv_macro_use_saved_data = False Then
            sw.Write("CH|CheckBox_Case_Sensitive.Checked|" & "¬")
            sw.WriteLine()
        Else
            sw.Write("CH|CheckBox_Case_Sensitive.Checked|" & CheckBox_Case_Sensitive.Checked)
            sw.WriteLine()
        End If

        ' Same two-condition rule as the case-sensitive flag, applied to the phrase-search flag.
        If ComboBox_List_To_Find.Text = "¬" Or gv_macro_use_saved_data = False Then
            sw.Write("CH|CheckBox_Search_For_Phrase.Checked|" & "¬")
            sw.WriteLine()
        Else
            sw.Write("CH|CheckBox_Search_For_Phrase.Checked|" & CheckBox_Search_For_Phrase.Checked)
            sw.WriteLine()
        End If

        sw.Write("CH|CheckBox_SearchBackwards.Checked|" & CheckBox_SearchBackwards.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Exact_Match.Checked|" & CheckBox_Exact_Match.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_ResultsOnSingleLine.Checked|" & CheckBox_ResultsOnSingleLine.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_OneRecordPerLine.Checked|" & CheckBox_OneRecordPerLine.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Append_All_Search_Matches.Checked|" & CheckBox_Append_All_Search_Matches.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Use_Original_File.Checked|" & CheckBox_Use_Original_File.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_First_Match.Checked|" & CheckBox_Display_First_Match.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_First_Match_All.Checked|" & CheckBox_Display_First_Match_All.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_Item_Found.Checked|" & CheckBox_Display_Item_Found.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Include_Not_Found.Checked|" & CheckBox_Include_Not_Found.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_Not_Found.Checked|" & CheckBox_Display_Not_Found.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_Item_Found.Checked|" & CheckBox_Display_Item_Found.Checked)
        sw.WriteLine()

        sw.Write("CH|CheckBox_Display_Found.Checked|" & CheckBox_Display_Found.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Do_Not_Display_Found_Line.Checked|" & CheckBox_Do_Not_Display_Found_Line.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_File_Name.Checked|" & CheckBox_Display_File_Name.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_Short_File_Name.Checked|" & CheckBox_Display_Short_File_Name.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_Directory_Path.Checked|" & CheckBox_Display_Directory_Path.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_File_Created_Date.Checked|" & CheckBox_Display_File_Created_Date.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_File_Updated_Date.Checked|" & CheckBox_Display_File_Updated_Date.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Display_File_Size.Checked|" & CheckBox_Display_File_Size.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_File_DisplayFoundCount.Checked|" & CheckBox_File_DisplayFoundCount.Checked)
        sw.WriteLine()

        ' The buttons' current captions are recorded as text under the TB code, exactly as shown
        ' on screen.
        sw.Write("TB|Button_Include1.Text|" & Button_Include1.Text)
        sw.WriteLine()
        sw.Write("TB|Button_Include2.Text|" & Button_Include2.Text)
        sw.WriteLine()

        ' The macro combo box's own text is recorded along with the other settings.
        sw.Write("CO|ComboBox_Macro.Text|" & ComboBox_Macro.Text)
        sw.WriteLine()

        ' The date is stored as a day offset from today, not as a fixed date, so a replayed macro
        ' moves with the calendar. For example, a start date 7 days before today is written as -7.
        ' The picker's time of day is dropped, so any time today gives 0. With CheckBox_Use_Date
        ' cleared, 0 is written.
        If CheckBox_Use_Date.Checked = True Then
            Days = CInt((DateTimePicker_Start.Value.Date - System.DateTime.Today).TotalDays)
        Else
            Days = 0
        End If
        sw.Write("DA|DateTimePicker_Start.Value|" & Days)
        sw.WriteLine()

        If CheckBox_Use_Date.Checked = True Then
            ' The end date uses the same day-offset rule as the start date. For example, an end
            ' date three days after today is written as 3. Both offsets are exact whole days
            ' because both sides are midnight dates.
            Days = CInt((DateTimePicker_End.Value.Date - System.DateTime.Today).TotalDays)
        Else
            Days = 0
        End If
        sw.Write("DA|DateTimePicker_End.Value|" & Days)
        sw.WriteLine()
        ' The flag is written after the two offsets. When it is cleared, both DA lines already
        ' hold 0.
        sw.Write("CH|CheckBox_Use_Date.Checked|" & CheckBox_Use_Date.Checked)
        sw.WriteLine()

        ' The global's value is written through its default string conversion, like the control
        ' values.
        sw.Write("GV|gv_Output_To_File|" & gv_Output_To_File)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Append_All_Search_Matches.Checked|" & CheckBox_Append_All_Search_Matches.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Use_Carat.Checked|" & CheckBox_Use_Carat.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Index_Search.Checked|" & CheckBox_Index_Search.Checked)
        sw.WriteLine()

        ' Combo-box text is written as typed or selected, with no escaping of "|" or of line
        ' breaks.
        sw.Write("CO|ComboBox_Additional_File_Name.Text|" & ComboBox_Additional_File_Name.Text)
        sw.WriteLine()


        sw.Write("CO|ComboBox_File_Name.Text|" & ComboBox_File_Name.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Header_File.Text|" & ComboBox_Header_File.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Compare_Where.Text|" & ComboBox_Compare_Where.Text)
        sw.WriteLine()
        ' Text boxes are written verbatim under the TE code. Only the two message boxes further
        ' down have their line breaks folded.
        sw.Write("TE|TextBox_Split_Char.Text|" & TextBox_Split_Char.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_Compare_Where_Value.Text|" & TextBox_Compare_Where_Value.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_Change_To.Text|" & TextBox_Change_To.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_Column3.Text|" & TextBox_Column3.Text)
        sw.WriteLine()
        ' The header, column and duplicate counters are Decimal values, formatted like the other
        ' NumericUpDown lines.
        sw.Write("NU|NumericUpDown_Header_Line.Value|" & NumericUpDown_Header_Line.Value)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Column_To_Work_On.Value|" & NumericUpDown_Column_To_Work_On.Value)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Filter_MaximumDuplicates.Value|" & NumericUpDown_Filter_MaximumDuplicates.Value)
        sw.WriteLine()

        ' Delimiter and cleanup check boxes are written one per line in this fixed order, each as
        ' True or False.
        sw.Write("CH|CheckBox_Blanks_NA.Checked|" & CheckBox_Blanks_NA.Checked)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_LinesToDisplay.Value|" & NumericUpDown_LinesToDisplay.Value)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Comma.Checked|" & CheckBox_Comma.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Pipe.Checked|" & CheckBox_Pipe.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Tab.Checked|" & CheckBox_Tab.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Space.Checked|" & CheckBox_Space.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Multi_Space.Checked|" & CheckBox_Multi_Space.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Quotes.Checked|" & CheckBox_Quotes.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Pre_Spaced.Checked|" & CheckBox_Pre_Spaced.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Filter_SaveRemovesRightNulls.Checked|" & CheckBox_Filter_SaveRemovesRightNulls.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Remove_Duplicates.Checked|" & CheckBox_Remove_Duplicates.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_List_Duplicates.Checked|" & CheckBox_List_Duplicates.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_IncludeLineNumbers.Checked|" & CheckBox_IncludeLineNumbers.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Compare_Where.Checked|" & CheckBox_Compare_Where.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Change_To.Checked|" & CheckBox_Change_To.Checked)
        sw.WriteLine()
        ' Each append check box is written before its matching text box, so the flag and its text
        ' sit on consecutive lines.
        sw.Write("CH|CheckBox_Append_Left.Checked|" & CheckBox_Append_Left.Checked)
        sw.WriteLine()
        sw.Write("TE|TextBox_Append_Left.Text|" & TextBox_Append_Left.Text)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Append_Right.Checked|" & CheckBox_Append_Right.Checked)
        sw.WriteLine()
        sw.Write("TE|TextBox_Append_Right.Text|" & TextBox_Append_Right.Text)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Remove_Non_Matches.Checked|" & CheckBox_Remove_Non_Matches.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Remove_Non_Numeric_Chars.Checked|" & CheckBox_Remove_Non_Numeric_Chars.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Convert_To_ISBN13.Checked|" & CheckBox_Convert_To_ISBN13.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Convert_To_ISBN10.Checked|" & CheckBox_Convert_To_ISBN10.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Filter_Add_Column.Checked|" & CheckBox_Filter_Add_Column.Checked)
        sw.WriteLine()
        sw.Write("TE|TextBox_New_Column_Header.Text|" & TextBox_New_Column_Header.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_Column1.Text|" & TextBox_Column1.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_Column2.Text|" & TextBox_Column2.Text)
        sw.WriteLine()

        ' The filter tab's record start and end boxes are written separately from the search tab's
        ' boxes at the top.
        sw.Write("CO|ComboBox_Filter_Start_Of_Record.Text|" & ComboBox_Filter_Start_Of_Record.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Filter_End_Of_Record.Text|" & ComboBox_Filter_End_Of_Record.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_Filter_End_Label_Char.Text|" & TextBox_Filter_End_Label_Char.Text)
        sw.WriteLine()

        ' The display order of the grid columns is collected as a comma-separated list.
        Dim str_Column_Display_Order As String = ""
        ' The shared status is cleared first. After this call it stays empty when the grid has no
        ' columns, and it is rebuilt otherwise.
        gv_FilterColumnsTickStatus = ""
        ' The grid lines are written only when columns exist, so a file saved with an empty grid
        ' has no DisplayIndex or Ticked lines.
        If DataGridView_Results.Columns.Count > 0 Then

            ' Columns are visited in collection order, and each one's current screen position is
            ' recorded. For example, three columns where the third was dragged to the front give
            ' DisplayIndex values 1, 2 and 0, which become "1,2,0".
            For i As Integer = 0 To DataGridView_Results.ColumnCount - 1
                str_Column_Display_Order = str_Column_Display_Order & DataGridView_Results.Columns(i).DisplayIndex & ","

                ' The first row's cell in each column is read as a tick box, giving one character
                ' per column. For example, ticked, unticked, ticked gives "101". This needs at
                ' least one row whenever columns exist. Otherwise Rows.Item(0) throws, and only
                ' the Finally runs.
                If DataGridView_Results.Rows.Item(0).Cells(i).Value = True Then
                    gv_FilterColumnsTickStatus = gv_FilterColumnsTickStatus & "1"
                Else
                    gv_FilterColumnsTickStatus = gv_FilterColumnsTickStatus & "0"
                End If
            Next

            ' Only the single trailing comma from the loop is removed, leaving "1,2,0" rather than
            ' "1,2,0,".
            str_Column_Display_Order = str_Column_Display_Order.TrimEnd(","c)
            sw.Write("TE|DataGridView_Results.Columns.DisplayIndex|" & str_Column_Display_Order)
            sw.WriteLine()
            sw.Write("TE|DataGridView_Results.Columns.Ticked|" & gv_FilterColumnsTickStatus)
            sw.WriteLine()
        End If

        ' The global flag is recorded through its string conversion.
        sw.Write("GV|gv_Save_Click|" & gv_Save_Click)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Trim.Checked|" & CheckBox_Trim.Checked)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Trim.Text|" & ComboBox_Trim.Text)
        sw.WriteLine()
        ' The trim count is a Decimal, formatted under the current culture like the other
        ' counters.
        sw.Write("NU|NumericUpDown_Trim.Value|" & NumericUpDown_Trim.Value)
        sw.WriteLine()
        sw.Write("TE|Textbox_Pad_Char.Text|" & TextBox_Pad_Char.Text)
        sw.WriteLine()
        sw.Write("CH|CheckBox_CountData.Checked.Checked|" & CheckBox_CountData.Checked)
        sw.WriteLine()
        sw.Write("CO|ComboBox_CountDataBy.Text|" & ComboBox_CountDataBy.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_Directory_Name.Text|" & TextBox_Directory_Name.Text)
        sw.WriteLine()

        ' The file-splitting settings are grouped here in a fixed order: label, character count,
        ' end character, naming flags, file name, line count, record end and stop value.
        sw.Write("CO|ComboBox_Split_A_File_Record_Label.Text|" & ComboBox_Split_A_File_Record_Label.Text)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Split_A_File_Character_Count.Value|" & NumericUpDown_Split_A_File_Character_Count.Value)
        sw.WriteLine()
        sw.Write("TE|TextBox_Split_A_File_End_Character.Text|" & TextBox_Split_A_File_End_Character.Text)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked|" & CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Split_A_File_Index_Instead.Checked|" & CheckBox_Split_A_File_Index_Instead.Checked)
        sw.WriteLine()
        sw.Write("TE|TextBox_Split_A_File_Name.Text|" & TextBox_Split_A_File_Name.Text)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Split_A_File_File_Lines.Value|" & NumericUpDown_Split_A_File_File_Lines.Value)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Split_A_File_File_Record_End.Text|" & ComboBox_Split_A_File_File_Record_End.Text)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Split_A_File_Record_Stop_At.Value|" & NumericUpDown_Split_A_File_Record_Stop_At.Value)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Split_A_File_File_Record_End_Leftmost.Checked|" & CheckBox_Split_A_File_File_Record_End_Leftmost.Checked)
        sw.WriteLine()

        ' The source, associated and destination files and the size and time limits are written
        ' before the email address fields they sit beside.
        sw.Write("CO|ComboBox_Source_File.Text|" & ComboBox_Source_File.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Required_Associated_File.Text|" & ComboBox_Required_Associated_File.Text)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Minimum_Byte_Size.Value|" & NumericUpDown_Minimum_Byte_Size.Value)
        sw.WriteLine()
        ' Days, hours and minutes are written as three separate NumericUpDown lines, not as one
        ' combined span.
        sw.Write("NU|NumericUpDown_Email_Days.Value|" & NumericUpDown_Email_Days.Value)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Email_Hours.Value|" & NumericUpDown_Email_Hours.Value)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_Email_Minutes.Value|" & NumericUpDown_Email_Minutes.Value)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Delete_Source_File.Checked|" & CheckBox_Delete_Source_File.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Copy_File.Checked|" & CheckBox_Copy_File.Checked)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Destination_File.Text|" & ComboBox_Destination_File.Text)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Send_An_Email.Checked|" & CheckBox_Send_An_Email.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_MoveEmail_Delete_Old_Directory.Checked|" & CheckBox_MoveEmail_Delete_Old_Directory.Checked)
        sw.WriteLine()
        ' The address boxes are written as their raw text, including any separators the user typed
        ' between addresses.
        sw.Write("CO|ComboBox_Email_From.Text|" & ComboBox_Email_From.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Email_To.Text|" & ComboBox_Email_To.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Email_CC.Text|" & ComboBox_Email_CC.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Email_BCC.Text|" & ComboBox_Email_BCC.Text)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Email_Attach_Source_File.Checked|" & CheckBox_Email_Attach_Source_File.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Email_If_File_Below_Minimum_Size.Checked|" & CheckBox_Email_If_File_Below_Minimum_Size.Checked)
        sw.WriteLine()

        sw.Write("CO|ComboBox_Email_Subject.Text|" & ComboBox_Email_Subject.Text)
        sw.WriteLine()

        str_Email_Message = TextBox_Email_Message.Text.Replace(vbCrLf, "¬")  ' convert all vbCrLf to ¬ 

        ' The message goes out with its line breaks already folded into "¬", so the whole body
        ' occupies one line like every other setting.
        sw.Write("TE|TextBox_Email_Message.Text|" & str_Email_Message)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Email_To_List.Checked|" & CheckBox_Email_To_List.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Email_CC_List.Checked|" & CheckBox_Email_CC_List.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_Email_BCC_List.Checked|" & CheckBox_Email_BCC_List.Checked)
        sw.WriteLine()

        ' The FTP user, password and URL are written exactly as entered in their text boxes.
        sw.Write("TE|TextBox_FTP_User.Text|" & TextBox_FTP_User.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_FTP_Password.Text|" & TextBox_FTP_Password.Text)
        sw.WriteLine()
        sw.Write("TE|TextBox_FTP_URL.Text|" & TextBox_FTP_URL.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_FTP_File.Text|" & ComboBox_FTP_File.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_FTP_Required_Associated_File.Text|" & ComboBox_FTP_Required_Associated_File.Text)
        sw.WriteLine()
        sw.Write("NU|NumericUpDown_FTP_Minimum_file_size.Value|" & NumericUpDown_FTP_Minimum_file_size.Value)
        sw.WriteLine()
        sw.Write("CO|ComboBox_FTP_File_List.Text|" & ComboBox_FTP_File_List.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_Copy_FTP_File_To.Text|" & ComboBox_Copy_FTP_File_To.Text)
        sw.WriteLine()
        sw.Write("CO|ComboBox_FTP_Output_to_file.Text|" & ComboBox_FTP_Output_to_file.Text)
        sw.WriteLine()

        ' The same buffer is reused for the FTP message, with the same folding of line breaks into
        ' "¬" as the email body.
        str_Email_Message = TextBox_FTP_Message.Text.Replace(vbCrLf, "¬")  ' convert all vbCrLf to ¬ 

        sw.Write("TE|TextBox_FTP_Message.Text|" & str_Email_Message)
        sw.WriteLine()
        sw.Write("CH|CheckBox_FTP_Log_File.Checked|" & CheckBox_FTP_Log_File.Checked)
        sw.WriteLine()
        ' The FTP option flags are each written as True or False, in this order.
        sw.Write("CH|CheckBox_FTP_Use_List.Checked|" & CheckBox_FTP_Use_List.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_FTP_Output_to_file_append.Checked|" & CheckBox_FTP_Output_to_file_append.Checked)
        sw.WriteLine()
        sw.Write("CH|CheckBox_FTP_Log_Connection_Transaction.Checked|" & CheckBox_FTP_Log_Connection_Transaction.Checked)
        sw.WriteLine()
        ' The last setting written is the FTP button's current caption.
        sw.Write("TB|Button_FTP_Download_Upload.Text|" & Button_FTP_Download_Upload.Text)
        sw.WriteLine()

        Finally
        ' Close flushes the writer's buffered text into the file and releases the handle. Without
        ' it, the appended lines might not reach the disk, and the file could stay locked against
        ' later appends or reads.
        sw.Close()
        End Try
    End Sub

End Class
