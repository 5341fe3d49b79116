' Applies one saved macro setting to the form. The caller passes the setting's name, spelled as
' the control and property it targets (such as "CheckBox_Indent.Checked"), along with its value as
' text. The Select Case writes the converted value into that control or form field. Text
' properties take the value as given, check boxes go through CBool, numeric up-downs go through
' CDec, and date pickers take a day offset from the current time. Two keys carry comma or digit
' lists that reorder or tick the columns of DataGridView_Results, and they log per-column failures
' through ErrorLog; a name with no matching Case changes nothing.
Imports System.Text.UTF8Encoding
Imports System.Int64
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Mail
Imports System.Windows
Imports System.Windows.Forms.AutoCompleteStringCollection
Imports System.Security.Principal
Imports System.Threading.Thread
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' v_Type is matched against literal key strings, and v_value is always text that each branch
    ''' converts to the target property's type. v_value is only read in this method, so passing it
    ''' ByRef has no effect on the caller's variable.
    ''' </summary>
    Private Sub Macro_Assign_Value(ByVal v_Type As String, ByRef v_value As String)

        ' There is no Case Else, so a key that matches no branch falls through and the method
        ' returns without changing any control or field.
        Select Case v_Type
            Case "ComboBox_File_To_Search.Text"
                ' Plain text settings are copied as is; setting Text on a ComboBox raises
                ' TextChanged, so any handler attached to it runs while the macro is applied.
                ComboBox_File_To_Search.Text = v_value
            Case "ComboBox_List_To_Find.Text"
                ' A value of exactly "¬" acts as a keep-current marker for this combo box: the
                ' existing text stays, and any other value replaces it.
                If v_value <> "¬" Then ComboBox_List_To_Find.Text = v_value
            Case "ComboBox_Search_File_Types.Text"
                ComboBox_Search_File_Types.Text = v_value
            Case "ComboBox_Additional_Phrase.Text"
                ' Same keep-current marker as the list combo box: "¬" leaves the additional phrase
                ' untouched.
                If v_value <> "¬" Then ComboBox_Additional_Phrase.Text = v_value
            Case "ComboBox_Additional_Phrase1.Text"
                If v_value <> "¬" Then ComboBox_Additional_Phrase1.Text = v_value
            Case "ComboBox_Start_Of_Record.Text"
                ComboBox_Start_Of_Record.Text = v_value
            Case "ComboBox_End_Of_Record.Text"
                ComboBox_End_Of_Record.Text = v_value
            Case "CheckBox_RecStart_RecEnd_Labels.Checked"
                ' CBool accepts "True" or "False" in any letter case, or a numeric string where
                ' "0" gives False and any other number True. Other text raises
                ' InvalidCastException, which propagates out of this method because only the two
                ' grid branches have a Try.
                CheckBox_RecStart_RecEnd_Labels.Checked = CBool(v_value)
            Case "NumericUpDown_Lines_Before.Value"
                ' CDec parses the text as a Decimal. If the result lies outside the control's
                ' Minimum and Maximum, setting Value raises ArgumentOutOfRangeException rather
                ' than clamping, so macro numbers must fit the control's range.
                NumericUpDown_Lines_Before.Value = CDec(v_value)
            Case "NumericUpDown_Lines_After.Value"
                NumericUpDown_Lines_After.Value = CDec(v_value)
            Case "CheckBox_Indent.Checked"
                CheckBox_Indent.Checked = CBool(v_value)
            Case "CheckBox_Search_Directory.Checked"
                CheckBox_Search_Directory.Checked = CBool(v_value)
            Case "CheckBox_Search_Sub_Directories.Checked"
                CheckBox_Search_Sub_Directories.Checked = CBool(v_value)
            Case "CheckBox_File_Folder_List.Checked"
                CheckBox_File_Folder_List.Checked = CBool(v_value)
            Case "CheckBox_CSV.Checked"
                CheckBox_CSV.Checked = CBool(v_value)
            Case "CheckBox_MatchListLeftmost.Checked"
                CheckBox_MatchListLeftmost.Checked = CBool(v_value)
            Case "ComboBox_MatchList.Text"
                ComboBox_MatchList.Text = v_value
            Case "NumericUpDown_LimitMatches.Value"
                NumericUpDown_LimitMatches.Value = CDec(v_value)
            Case "ComboBox_Additional_File_Name.Text"
                ComboBox_Additional_File_Name.Text = v_value
            Case "CheckBox_Case_Sensitive.Checked"
                ' Boolean settings guarded by "¬" let a macro skip the option; without the guard,
                ' CBool would throw on that character.
                If v_value <> "¬" Then CheckBox_Case_Sensitive.Checked = CBool(v_value)
            Case "CheckBox_Search_For_Phrase.Checked"
                If v_value <> "¬" Then CheckBox_Search_For_Phrase.Checked = CBool(v_value)
            Case "CheckBox_SearchBackwards.Checked"
                CheckBox_SearchBackwards.Checked = CBool(v_value)
            Case "CheckBox_Exact_Match.Checked"
                CheckBox_Exact_Match.Checked = CBool(v_value)
            Case "CheckBox_ResultsOnSingleLine.Checked"
                CheckBox_ResultsOnSingleLine.Checked = CBool(v_value)
            Case "CheckBox_OneRecordPerLine.Checked"
                CheckBox_OneRecordPerLine.Checked = CBool(v_value)
            Case "CheckBox_Append_All_Search_Matches.Checked"
                CheckBox_Append_All_Search_Matches.Checked = CBool(v_value)
            Case "CheckBox_Use_Original_File.Checked"
                CheckBox_Use_Original_File.Checked = CBool(v_value)

            Case "CheckBox_Display_First_Match.Checked"
                CheckBox_Display_First_Match.Checked = CBool(v_value)
            Case "CheckBox_Display_First_Match_All.Checked"
                CheckBox_Display_First_Match_All.Checked = CBool(v_value)
            Case "CheckBox_Include_Not_Found.Checked"
                CheckBox_Include_Not_Found.Checked = CBool(v_value)
            Case "CheckBox_Display_Not_Found.Checked"
                CheckBox_Display_Not_Found.Checked = CBool(v_value)
            Case "CheckBox_Display_Item_Found.Checked"
                CheckBox_Display_Item_Found.Checked = CBool(v_value)
            Case "CheckBox_Display_Found.Checked"
                CheckBox_Display_Found.Checked = CBool(v_value)
            Case "CheckBox_Do_Not_Display_Found_Line.Checked"
                CheckBox_Do_Not_Display_Found_Line.Checked = CBool(v_value)
            Case "CheckBox_Display_File_Name.Checked"
                CheckBox_Display_File_Name.Checked = CBool(v_value)
            Case "CheckBox_Display_Short_File_Name.Checked"
                CheckBox_Display_Short_File_Name.Checked = CBool(v_value)
            Case "CheckBox_Display_Directory_Path.Checked"
                CheckBox_Display_Directory_Path.Checked = CBool(v_value)
            Case "CheckBox_Display_File_Created_Date.Checked"
                CheckBox_Display_File_Created_Date.Checked = CBool(v_value)
            Case "CheckBox_Display_File_Updated_Date.Checked"
                CheckBox_Display_File_Updated_Date.Checked = CBool(v_value)
            Case "CheckBox_Display_File_Size.Checked"
                CheckBox_Display_File_Size.Checked = CBool(v_value)

            Case "CheckBox_File_DisplayFoundCount.Checked"
                CheckBox_File_DisplayFoundCount.Checked = CBool(v_value)
            Case "CheckBox_Display_Item_Found.Checked"
                CheckBox_Display_Item_Found.Checked = CBool(v_value)
            Case "Button_Include1.Text"
                ' Only the button's caption changes here; assigning Text does not perform a click.
                Button_Include1.Text = v_value
            Case "Button_Include2.Text"
                Button_Include2.Text = v_value
            Case "ComboBox_Macro.Text"
                ComboBox_Macro.Text = v_value
            Case "DateTimePicker_Start.Value"
                ' The stored value is a signed whole number of days relative to the moment this
                ' runs, not a fixed date. For example, "-7" sets the start to exactly one week
                ' before the current time and "0" sets it to now. Integer.Parse throws on decimals
                ' or text.
                DateTimePicker_Start.Value = Date.Now.AddDays(Integer.Parse(v_value))
            Case "DateTimePicker_End.Value"
                ' Uses the same day offset as the start picker; a DateTimePicker rejects values
                ' outside its MinDate to MaxDate range with an exception.
                DateTimePicker_End.Value = Date.Now.AddDays(Integer.Parse(v_value))
            Case "CheckBox_Use_Date.Checked"
                CheckBox_Use_Date.Checked = CBool(v_value)

            ' This key targets a form field rather than a control, so no control event fires; the
            ' text is assigned directly without an explicit conversion.
            Case "gv_Output_To_File"
                gv_Output_To_File = v_value
            Case "CheckBox_Append_All_Search_Matches.Checked"
                CheckBox_Append_All_Search_Matches.Checked = CBool(v_value)
            Case "CheckBox_Use_Carat.Checked"
                CheckBox_Use_Carat.Checked = CBool(v_value)
            Case "CheckBox_Index_Search.Checked"
                CheckBox_Index_Search.Checked = CBool(v_value)
            Case "ComboBox_File_Name.Text"
                ComboBox_File_Name.Text = v_value
            Case "ComboBox_Header_File.Text"
                ComboBox_Header_File.Text = v_value
            Case "ComboBox_Compare_Where.Text"
                ComboBox_Compare_Where.Text = v_value
            Case "TextBox_Split_Char.Text"
                TextBox_Split_Char.Text = v_value
            Case "TextBox_Compare_Where_Value.Text"
                TextBox_Compare_Where_Value.Text = v_value
            Case "TextBox_Change_To.Text"
                TextBox_Change_To.Text = v_value
            Case "TextBox_Column3.Text"
                TextBox_Column3.Text = v_value
            Case "NumericUpDown_Header_Line.Value"
                NumericUpDown_Header_Line.Value = CDec(v_value)
            Case "NumericUpDown_Column_To_Work_On.Value"
                NumericUpDown_Column_To_Work_On.Value = CDec(v_value)
            Case "CheckBox_Blanks_NA.Checked"
                CheckBox_Blanks_NA.Checked = CBool(v_value)
            Case "NumericUpDown_LinesToDisplay.Value"
                NumericUpDown_LinesToDisplay.Value = CDec(v_value)
            Case "NumericUpDown_Filter_MaximumDuplicates.Value"
                NumericUpDown_Filter_MaximumDuplicates.Value = CDec(v_value)
            Case "CheckBox_Comma.Checked"
                CheckBox_Comma.Checked = CBool(v_value)
            Case "CheckBox_Pipe.Checked"
                CheckBox_Pipe.Checked = CBool(v_value)
            Case "CheckBox_Tab.Checked"
                CheckBox_Tab.Checked = CBool(v_value)
            Case "CheckBox_Space.Checked"
                CheckBox_Space.Checked = CBool(v_value)
            Case "CheckBox_Multi_Space.Checked"
                CheckBox_Multi_Space.Checked = CBool(v_value)
            Case "CheckBox_Quotes.Checked"
                CheckBox_Quotes.Checked = CBool(v_value)
            Case "CheckBox_Pre_Spaced.Checked"
                CheckBox_Pre_Spaced.Checked = CBool(v_value)
            Case "CheckBox_Filter_SaveRemovesRightNulls.Checked"
                CheckBox_Filter_SaveRemovesRightNulls.Checked = CBool(v_value)
            Case "CheckBox_Remove_Duplicates.Checked"
                CheckBox_Remove_Duplicates.Checked = CBool(v_value)
            Case "CheckBox_List_Duplicates.Checked"
                CheckBox_List_Duplicates.Checked = CBool(v_value)
            Case "CheckBox_IncludeLineNumbers.Checked"
                CheckBox_IncludeLineNumbers.Checked = CBool(v_value)
            Case "CheckBox_Compare_Where.Checked"
                CheckBox_Compare_Where.Checked = CBool(v_value)
            Case "CheckBox_Change_To.Checked"
                CheckBox_Change_To.Checked = CBool(v_value)
            Case "CheckBox_Append_Left.Checked"
                CheckBox_Append_Left.Checked = CBool(v_value)
            Case "TextBox_Append_Left.Text"
                TextBox_Append_Left.Text = v_value
            Case "CheckBox_Append_Right.Checked"
                CheckBox_Append_Right.Checked = CBool(v_value)
            Case "TextBox_Append_Right.Text"
                TextBox_Append_Right.Text = v_value
            Case "CheckBox_Remove_Non_Matches.Checked"
                CheckBox_Remove_Non_Matches.Checked = CBool(v_value)
            Case "CheckBox_Remove_Non_Numeric_Chars.Checked"
                CheckBox_Remove_Non_Numeric_Chars.Checked = CBool(v_value)
            Case "CheckBox_Convert_To_ISBN13.Checked"
                CheckBox_Convert_To_ISBN13.Checked = CBool(v_value)
            Case "CheckBox_Convert_To_ISBN10.Checked"
                CheckBox_Convert_To_ISBN10.Checked = CBool(v_value)
            Case "CheckBox_Filter_Add_Column.Checked"
                CheckBox_Filter_Add_Column.Checked = CBool(v_value)
            Case "TextBox_New_Column_Header.Text"
                TextBox_New_Column_Header.Text = v_value
            Case "CheckBox_Trim.Checked"
                CheckBox_Trim.Checked = CBool(v_value)
            Case "ComboBox_Trim.Text"
                ComboBox_Trim.Text = v_value
            Case "NumericUpDown_Trim.Value"
                NumericUpDown_Trim.Value = CDec(v_value)
            Case "Textbox_Pad_Char.Text"
                TextBox_Pad_Char.Text = v_value
            Case "TextBox_Column1.Text"
                TextBox_Column1.Text = v_value
            Case "TextBox_Column2.Text"
                TextBox_Column2.Text = v_value

            Case "CheckBox_CountData.Checked.Checked"
                CheckBox_CountData.Checked = CBool(v_value)
            Case "ComboBox_CountDataBy.Text"
                ComboBox_CountDataBy.Text = v_value

            Case "DataGridView_Results.Columns.DisplayIndex"
                ' The value lists a display position for each column by index. For example,
                ' "2,0,1" asks column 0 to show third, column 1 first and column 2 second.
                Dim sMac() As String = (v_value).Split(","c)
                ' A value with no comma splits into one element and is skipped, so a single number
                ' never reorders anything.
                If sMac.Count > 1 Then
                    For iMac = 0 To sMac.Count - 1
                        Try
                            ' Entries beyond the grid's current column count are dropped. Because
                            ' each assignment has its own Try, a non-numeric or out-of-range
                            ' position is logged and the loop continues with the next column.
                            If iMac < DataGridView_Results.ColumnCount Then DataGridView_Results.Columns(iMac).DisplayIndex = CInt(sMac(iMac))
                        Catch ex As Exception
                            ' ErrorLog receives the branch name and the exception message, and the
                            ' grid keeps whatever order the earlier assignments produced.
                            ErrorLog("Macro_Assign_Value DataGridView_Results.Columns.DisplayIndex", ex.Message)
                        End Try
                    Next
                End If

            Case "DataGridView_Results.Columns.Ticked"
                ' The whole tick string is kept in gv_FilterColumnsTickStatus as well as applied,
                ' including flags for columns the grid does not currently have.
                gv_FilterColumnsTickStatus = v_value
                Dim icol As Short

                ' Each character is one column's flag, read left to right; an empty value skips
                ' the loop and leaves the first row's cells as they were.
                If Len(gv_FilterColumnsTickStatus) > 0 Then
                    For i = 1 To Len(gv_FilterColumnsTickStatus)
                        ' Mid is 1-based, so character i maps to cell i - 1. The conversion runs
                        ' before the Try, so a character that is not a digit raises
                        ' InvalidCastException out of the method instead of being logged.
                        icol = CShort(Mid(gv_FilterColumnsTickStatus, i, 1))
                        Try
                            ' Flags past the grid's column count are ignored without error, so a
                            ' longer tick string leaves a narrower grid unaffected.
                            If i <= DataGridView_Results.ColumnCount Then
                                ' Only the digit 1 ticks a column, and any other digit unticks it.
                                ' For example, "1021" ticks columns 0 and 3 and unticks columns 1
                                ' and 2.
                                If icol = 1 Then
                                    ' The tick values are written into the cells of the grid's
                                    ' first row. If the grid has no rows, Rows(0) throws, and the
                                    ' error is logged once for each flag.
                                    DataGridView_Results.Rows(0).Cells(i - 1).Value = True
                                Else
                                    DataGridView_Results.Rows(0).Cells(i - 1).Value = False
                                End If
                            End If
                        Catch ex As Exception
                            ErrorLog("Macro_Assign_Value DataGridView_Results.Columns.Ticked", ex.Message)
                        End Try
                    Next

                End If
            Case "ComboBox_Filter_Start_Of_Record.Text"
                ComboBox_Filter_Start_Of_Record.Text = v_value
            Case "ComboBox_Filter_End_Of_Record.Text"
                ComboBox_Filter_End_Of_Record.Text = v_value
            Case "TextBox_Filter_End_Label_Char.Text"
                TextBox_Filter_End_Label_Char.Text = v_value
            Case "TextBox_Directory_Name.Text"
                TextBox_Directory_Name.Text = v_value

            Case "ComboBox_Split_A_File_Record_Label.Text"
                ComboBox_Split_A_File_Record_Label.Text = v_value
            Case "NumericUpDown_Split_A_File_Character_Count.Value"
                NumericUpDown_Split_A_File_Character_Count.Value = CDec(v_value)
            Case "TextBox_Split_A_File_End_Character.Text"
                TextBox_Split_A_File_End_Character.Text = v_value
            Case "CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked"
                CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = CBool(v_value)
            Case "CheckBox_Split_A_File_Index_Instead.Checked"
                CheckBox_Split_A_File_Index_Instead.Checked = CBool(v_value)
            Case "TextBox_Split_A_File_Name.Text"
                TextBox_Split_A_File_Name.Text = v_value
            Case "NumericUpDown_Split_A_File_File_Lines.Value"
                NumericUpDown_Split_A_File_File_Lines.Value = CDec(v_value)
            Case "ComboBox_Split_A_File_File_Record_End.Text"
                ComboBox_Split_A_File_File_Record_End.Text = v_value
            Case "NumericUpDown_Split_A_File_Record_Stop_At.Value"
                NumericUpDown_Split_A_File_Record_Stop_At.Value = CDec(v_value)
            Case "CheckBox_Split_A_File_File_Record_End_Leftmost.Checked"
                CheckBox_Split_A_File_File_Record_End_Leftmost.Checked = CBool(v_value)

            Case "ComboBox_Source_File.Text"
                ComboBox_Source_File.Text = v_value
            Case "ComboBox_Required_Associated_File.Text"
                ComboBox_Required_Associated_File.Text = v_value
            Case "NumericUpDown_Minimum_Byte_Size.Value"
                NumericUpDown_Minimum_Byte_Size.Value = CDec(v_value)
            Case "NumericUpDown_Email_Days.Value"
                ' Days, hours and minutes are separate up-down controls, each set independently
                ' under the same CDec range rule.
                NumericUpDown_Email_Days.Value = CDec(v_value)
            Case "NumericUpDown_Email_Hours.Value"
                NumericUpDown_Email_Hours.Value = CDec(v_value)
            Case "NumericUpDown_Email_Minutes.Value"
                NumericUpDown_Email_Minutes.Value = CDec(v_value)
            Case "CheckBox_Delete_Source_File.Checked"
                CheckBox_Delete_Source_File.Checked = CBool(v_value)
            Case "CheckBox_Copy_File.Checked"
                CheckBox_Copy_File.Checked = CBool(v_value)
            Case "ComboBox_Destination_File.Text"
                ComboBox_Destination_File.Text = v_value
            Case "CheckBox_Send_An_Email.Checked"
                CheckBox_Send_An_Email.Checked = CBool(v_value)

            Case "CheckBox_MoveEmail_Delete_Old_Directory.Checked"
                CheckBox_MoveEmail_Delete_Old_Directory.Checked = CBool(v_value)
            Case "ComboBox_Email_From.Text"
                ComboBox_Email_From.Text = v_value
            Case "ComboBox_Email_To.Text"
                ComboBox_Email_To.Text = v_value
            Case "ComboBox_Email_CC.Text"
                ComboBox_Email_CC.Text = v_value
            Case "ComboBox_Email_BCC.Text"
                ComboBox_Email_BCC.Text = v_value
            Case "CheckBox_Email_Attach_Source_File.Checked"
                CheckBox_Email_Attach_Source_File.Checked = CBool(v_value)
            Case "CheckBox_Email_If_File_Below_Minimum_Size.Checked"
                CheckBox_Email_If_File_Below_Minimum_Size.Checked = CBool(v_value)

            Case "ComboBox_Email_Subject.Text"
                ComboBox_Email_Subject.Text = v_value
            Case "TextBox_Email_Message.Text"
                ' Here "¬" is not a whole-value marker as in the checks above: every occurrence is
                ' replaced by ControlChars.NewLine. For example, "Hi¬Done" becomes two lines.
                TextBox_Email_Message.Text = v_value.Replace("¬", ControlChars.NewLine)
            Case "CheckBox_Email_To_List.Checked"
                CheckBox_Email_To_List.Checked = CBool(v_value)
            Case "CheckBox_Email_CC_List.Checked"
                CheckBox_Email_CC_List.Checked = CBool(v_value)
            Case "CheckBox_Email_BCC_List.Checked"
                CheckBox_Email_BCC_List.Checked = CBool(v_value)

            Case "TextBox_FTP_User.Text"
                TextBox_FTP_User.Text = v_value
            Case "TextBox_FTP_Password.Text"
                ' The FTP password is taken from the macro text like any other setting and written
                ' straight into the text box.
                TextBox_FTP_Password.Text = v_value
            Case "TextBox_FTP_URL.Text"
                TextBox_FTP_URL.Text = v_value
            Case "ComboBox_FTP_File.Text"
                ComboBox_FTP_File.Text = v_value
            Case "ComboBox_FTP_Required_Associated_File.Text"
                ComboBox_FTP_Required_Associated_File.Text = v_value
            Case "NumericUpDown_FTP_Minimum_file_size.Value"
                NumericUpDown_FTP_Minimum_file_size.Value = CDec(v_value)
            Case "ComboBox_FTP_File_List.Text"
                ComboBox_FTP_File_List.Text = v_value
            Case "ComboBox_Copy_FTP_File_To.Text"
                ComboBox_Copy_FTP_File_To.Text = v_value
            Case "ComboBox_FTP_Output_to_file.Text"
                ComboBox_FTP_Output_to_file.Text = v_value
            Case "TextBox_FTP_Message.Text"
                ' Same line-break expansion as the email message: each "¬" becomes
                ' ControlChars.NewLine.
                TextBox_FTP_Message.Text = v_value.Replace("¬", ControlChars.NewLine)
            Case "CheckBox_FTP_Log_File.Checked"
                CheckBox_FTP_Log_File.Checked = CBool(v_value)
            Case "CheckBox_FTP_Use_List.Checked"
                CheckBox_FTP_Use_List.Checked = CBool(v_value)

            Case "CheckBox_FTP_Output_to_file_append.Checked"
                CheckBox_FTP_Output_to_file_append.Checked = CBool(v_value)
            Case "CheckBox_FTP_Log_Connection_Transaction.Checked"
                CheckBox_FTP_Log_Connection_Transaction.Checked = CBool(v_value)
            Case "Button_FTP_Download_Upload.Text"
                Button_FTP_Download_Upload.Text = v_value

            Case "gv_Save_Click"
                ' Like gv_Output_To_File, this assigns a form-level variable directly from the
                ' text rather than setting a control.
                gv_Save_Click = v_value
        End Select

    End Sub

End Class
