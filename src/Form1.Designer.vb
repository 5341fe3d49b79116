Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_Search = New System.Windows.Forms.Button()
        Me.ListBox_Results = New System.Windows.Forms.ListBox()
        Me.Label_File_to_Search = New System.Windows.Forms.Label()
        Me.Label_File_To_Use_For_Searching = New System.Windows.Forms.Label()
        Me.Button_Copy_To_An_Output_File = New System.Windows.Forms.Button()
        Me.TextBox_Searching = New System.Windows.Forms.TextBox()
        Me.CheckBox_Include_Not_Found = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Search_Directory = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Search_Sub_Directories = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Display_Short_File_Name = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Search_For_Phrase = New System.Windows.Forms.CheckBox()
        Me.Button_Stop = New System.Windows.Forms.Button()
        Me.CheckBox_Display_File_Created_Date = New System.Windows.Forms.CheckBox()
        Me.Label_Search_File_Types = New System.Windows.Forms.Label()
        Me.CheckBox_Display_File_Updated_Date = New System.Windows.Forms.CheckBox()
        Me.Button_Copy_Files_To_Folder = New System.Windows.Forms.Button()
        Me.CheckBox_Display_Not_Found = New System.Windows.Forms.CheckBox()
        Me.Label_Searching_File = New System.Windows.Forms.Label()
        Me.Label_Searching_For = New System.Windows.Forms.Label()
        Me.CheckBox_Case_Sensitive = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Display_First_Match = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker_Start = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_End = New System.Windows.Forms.DateTimePicker()
        Me.Label_Start_Date = New System.Windows.Forms.Label()
        Me.Label_End_Date = New System.Windows.Forms.Label()
        Me.CheckBox_Use_Date = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Display_Directory_Path = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_Lines_After = New System.Windows.Forms.NumericUpDown()
        Me.Label_List_Lines_After = New System.Windows.Forms.Label()
        Me.Button_Search_In_Results = New System.Windows.Forms.Button()
        Me.Label_Found = New System.Windows.Forms.Label()
        Me.Label_Matches_Count = New System.Windows.Forms.Label()
        Me.NumericUpDown_Lines_Before = New System.Windows.Forms.NumericUpDown()
        Me.Label_lList_Lines_Before = New System.Windows.Forms.Label()
        Me.Button_Filter = New System.Windows.Forms.Button()
        Me.CheckBox_Display_File_Name = New System.Windows.Forms.CheckBox()
        Me.Label_Start_Of_Record = New System.Windows.Forms.Label()
        Me.Label_End_Of_Record = New System.Windows.Forms.Label()
        Me.Button_Clear_Rec_Start = New System.Windows.Forms.Button()
        Me.Button_Clear_Rec_End = New System.Windows.Forms.Button()
        Me.Button_Include1 = New System.Windows.Forms.Button()
        Me.Button_Include2 = New System.Windows.Forms.Button()
        Me.Button_Clear_File_To_Search = New System.Windows.Forms.Button()
        Me.Button_Clear_File_To_Use_For_Searching = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel_Display_Save_Options = New System.Windows.Forms.Panel()
        Me.TextBox_Display_Save_Options_Intructions = New System.Windows.Forms.TextBox()
        Me.Button_Display_Save_Options_Hide = New System.Windows.Forms.Button()
        Me.ComboBox_Additional_File_Name = New System.Windows.Forms.ComboBox()
        Me.Label_Save_Options = New System.Windows.Forms.Label()
        Me.Button_Delete_Additional_File_Name = New System.Windows.Forms.Button()
        Me.Panel_Display_Records = New System.Windows.Forms.Panel()
        Me.CheckBox_RecStart_RecEnd_Labels = New System.Windows.Forms.CheckBox()
        Me.Button_Display_Records_Hide = New System.Windows.Forms.Button()
        Me.ComboBox_Start_Of_Record = New System.Windows.Forms.ComboBox()
        Me.ComboBox_End_Of_Record = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Indent = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_LimitMatches = New System.Windows.Forms.NumericUpDown()
        Me.Label_LimitMatches = New System.Windows.Forms.Label()
        Me.Panel_Display_Options = New System.Windows.Forms.Panel()
        Me.Button_Display_Options_Hide = New System.Windows.Forms.Button()
        Me.CheckBox_Display_First_Match_All = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Display_File_Size = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Display_Item_Found = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Display_Found = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Do_Not_Display_Found_Line = New System.Windows.Forms.CheckBox()
        Me.CheckBox_File_DisplayFoundCount = New System.Windows.Forms.CheckBox()
        Me.Button_Display_Records_Show = New System.Windows.Forms.Button()
        Me.Button_Display_Options_Show = New System.Windows.Forms.Button()
        Me.Button_Clear_Search_File_Types = New System.Windows.Forms.Button()
        Me.ListBox_FolderList = New System.Windows.Forms.ListBox()
        Me.CheckBox_Use_Original_File = New System.Windows.Forms.CheckBox()
        Me.ComboBox_MatchList = New System.Windows.Forms.ComboBox()
        Me.Button_Clear_Additional_Phrase1 = New System.Windows.Forms.Button()
        Me.Button_Clear_Additional_Phrase = New System.Windows.Forms.Button()
        Me.CheckBox_Append_All_Search_Matches = New System.Windows.Forms.CheckBox()
        Me.CheckBox_OneRecordPerLine = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Exact_Match = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ResultsOnSingleLine = New System.Windows.Forms.CheckBox()
        Me.CheckBox_SearchBackwards = New System.Windows.Forms.CheckBox()
        Me.Label_Matches_Count_Temp = New System.Windows.Forms.Label()
        Me.Label_File_Selected_Line_Number = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button_GotoLineNumber = New System.Windows.Forms.Button()
        Me.NumericUpDown_GotoLineNumber = New System.Windows.Forms.NumericUpDown()
        Me.Button_FilePrevious = New System.Windows.Forms.Button()
        Me.Button_FileNext = New System.Windows.Forms.Button()
        Me.Button_Copy_Results_To_Clipboard = New System.Windows.Forms.Button()
        Me.Button_File_Sort_By_Date = New System.Windows.Forms.Button()
        Me.Button_Clear_MatchList = New System.Windows.Forms.Button()
        Me.CheckBox_MatchListLeftmost = New System.Windows.Forms.CheckBox()
        Me.Label_MatchList = New System.Windows.Forms.Label()
        Me.Button_File_Sort_Results = New System.Windows.Forms.Button()
        Me.CheckBox_Index_Search = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Use_Carat = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CSV = New System.Windows.Forms.CheckBox()
        Me.Button_Search_Source_Clipboard = New System.Windows.Forms.Button()
        Me.ComboBox_Additional_Phrase1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Additional_Phrase = New System.Windows.Forms.ComboBox()
        Me.Button_Non_Numeric = New System.Windows.Forms.Button()
        Me.ComboBox_Search_File_Types = New System.Windows.Forms.ComboBox()
        Me.ComboBox_List_To_Find = New System.Windows.Forms.ComboBox()
        Me.ComboBox_File_To_Search = New System.Windows.Forms.ComboBox()
        Me.Button_ISBN10 = New System.Windows.Forms.Button()
        Me.Button_ISBN13 = New System.Windows.Forms.Button()
        Me.Button_View_Highlighted_File = New System.Windows.Forms.Button()
        Me.Button_Search_Within_Clip_Board = New System.Windows.Forms.Button()
        Me.Button_Clear_Results = New System.Windows.Forms.Button()
        Me.Button_Use_Highlighted_File = New System.Windows.Forms.Button()
        Me.CheckBox_File_Folder_List = New System.Windows.Forms.CheckBox()
        Me.Button_Display_Save_Options_Show = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ListBox_Grid = New System.Windows.Forms.ListBox()
        Me.NumericUpDown_LinesToDisplay = New System.Windows.Forms.NumericUpDown()
        Me.Label_Filter_Selected_Line_Number = New System.Windows.Forms.Label()
        Me.Label_Lines_To_Display = New System.Windows.Forms.Label()
        Me.Label_Filter_Selected_Line = New System.Windows.Forms.Label()
        Me.Button_Filter_Sort_Grid = New System.Windows.Forms.Button()
        Me.GroupBox_New_Column_Header = New System.Windows.Forms.GroupBox()
        Me.TextBox_New_Column_Header = New System.Windows.Forms.TextBox()
        Me.Button_Add_New_Column_Header = New System.Windows.Forms.Button()
        Me.Label_Found_Filter = New System.Windows.Forms.Label()
        Me.Label_Matches_Count_Filter = New System.Windows.Forms.Label()
        Me.Button_View_File = New System.Windows.Forms.Button()
        Me.ComboBox_Header_File = New System.Windows.Forms.ComboBox()
        Me.ComboBox_File_Name = New System.Windows.Forms.ComboBox()
        Me.Label_Line_Number = New System.Windows.Forms.Label()
        Me.Label_Line_Number_Label = New System.Windows.Forms.Label()
        Me.GroupBox_Split = New System.Windows.Forms.GroupBox()
        Me.Button_Refresh_Listbox_Grid = New System.Windows.Forms.Button()
        Me.CheckBox_Filter_SaveRemovesRightNulls = New System.Windows.Forms.CheckBox()
        Me.CheckBox_HTML_Col_Break = New System.Windows.Forms.CheckBox()
        Me.Button_Pivot_Grid = New System.Windows.Forms.Button()
        Me.Button_Dequote = New System.Windows.Forms.Button()
        Me.CheckBox_Pre_Spaced = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Multi_Space = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Quotes = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Space = New System.Windows.Forms.CheckBox()
        Me.Label_Split = New System.Windows.Forms.Label()
        Me.CheckBox_Pipe = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Comma = New System.Windows.Forms.CheckBox()
        Me.TextBox_Split_Char = New System.Windows.Forms.TextBox()
        Me.CheckBox_Tab = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Filter_TrimPad = New System.Windows.Forms.GroupBox()
        Me.ComboBox_CountDataBy = New System.Windows.Forms.ComboBox()
        Me.Button_Filter_Column = New System.Windows.Forms.Button()
        Me.CheckBox_CountData = New System.Windows.Forms.CheckBox()
        Me.TextBox_Pad_Char = New System.Windows.Forms.TextBox()
        Me.CheckBox_IncludeLineNumbers = New System.Windows.Forms.CheckBox()
        Me.Label_FilterColTotalValue = New System.Windows.Forms.Label()
        Me.Label_FilterColTotal = New System.Windows.Forms.Label()
        Me.ComboBox_Trim = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Trim = New System.Windows.Forms.NumericUpDown()
        Me.Label_Filter_Pad_Columns = New System.Windows.Forms.Label()
        Me.CheckBox_Filter_Pad = New System.Windows.Forms.CheckBox()
        Me.Label_Filter_Or2 = New System.Windows.Forms.Label()
        Me.Label_Filter_Column3 = New System.Windows.Forms.Label()
        Me.TextBox_Column3 = New System.Windows.Forms.TextBox()
        Me.Label_Filter_Column2 = New System.Windows.Forms.Label()
        Me.Label_Filter_Column1 = New System.Windows.Forms.Label()
        Me.Label_Filter_Or1 = New System.Windows.Forms.Label()
        Me.TextBox_Column2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Column1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Append_Right = New System.Windows.Forms.TextBox()
        Me.CheckBox_Append_Right = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hyphenate = New System.Windows.Forms.CheckBox()
        Me.TextBox_Append_Left = New System.Windows.Forms.TextBox()
        Me.CheckBox_Trim = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Append_Left = New System.Windows.Forms.CheckBox()
        Me.CheckBox_List_Duplicates = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Remove_Non_Numeric_Chars = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Remove_Non_Matches = New System.Windows.Forms.CheckBox()
        Me.TextBox_Change_To = New System.Windows.Forms.TextBox()
        Me.CheckBox_Convert_To_ISBN10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Convert_To_ISBN13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Change_To = New System.Windows.Forms.CheckBox()
        Me.TextBox_Compare_Where_Value = New System.Windows.Forms.TextBox()
        Me.ComboBox_Compare_Where = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Compare_Where = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_Column_To_Work_On = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_Remove_Duplicates = New System.Windows.Forms.CheckBox()
        Me.Label_Column_To_Work_On = New System.Windows.Forms.Label()
        Me.Button_Copy_Listbox_Grid_To_Clipboard = New System.Windows.Forms.Button()
        Me.Button_Paste_Clip_Board_To_Listbox_Grid = New System.Windows.Forms.Button()
        Me.TextBox_Pasted_Data = New System.Windows.Forms.TextBox()
        Me.Button_File = New System.Windows.Forms.Button()
        Me.Label_Header_Source_File = New System.Windows.Forms.Label()
        Me.Label_Header_Source_Line = New System.Windows.Forms.Label()
        Me.NumericUpDown_Header_Line = New System.Windows.Forms.NumericUpDown()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Label_File_Name = New System.Windows.Forms.Label()
        Me.TextBox_Working = New System.Windows.Forms.TextBox()
        Me.GroupBox_Display_Options = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Filter_Add_Column = New System.Windows.Forms.CheckBox()
        Me.Button_Untick_All_DataGridView_Results = New System.Windows.Forms.Button()
        Me.Button_Refresh = New System.Windows.Forms.Button()
        Me.CheckBox_Blanks_NA = New System.Windows.Forms.CheckBox()
        Me.Button_Tick_All_DataGridView_Results = New System.Windows.Forms.Button()
        Me.DataGridView_Results = New System.Windows.Forms.DataGridView()
        Me.GroupBox_Filter_Convert = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_Filter_MaximumDuplicates = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_Filter_End_Label_Char = New System.Windows.Forms.TextBox()
        Me.ComboBox_Filter_End_Of_Record = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Filter_Start_Of_Record = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_Filter_Convert_To_Columns = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox_Split_A_File = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NumericUpDown_Split_A_File_Record_Stop_At = New System.Windows.Forms.NumericUpDown()
        Me.Label_Split_A_File_Record_Stop_At = New System.Windows.Forms.Label()
        Me.Label_Split_A_File_File_Record_End = New System.Windows.Forms.Label()
        Me.ComboBox_Split_A_File_File_Record_End = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost = New System.Windows.Forms.CheckBox()
        Me.Button_Split_A_File_File = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox_Split_A_File_Index_Instead = New System.Windows.Forms.CheckBox()
        Me.Labelx_Split_A_File_End_Character = New System.Windows.Forms.Label()
        Me.TextBox_Split_A_File_End_Character = New System.Windows.Forms.TextBox()
        Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Split_A_File_Record_Label = New System.Windows.Forms.ComboBox()
        Me.Label_Split_A_File_Record_Label = New System.Windows.Forms.Label()
        Me.NumericUpDown_Split_A_File_Character_Count = New System.Windows.Forms.NumericUpDown()
        Me.Label_Split_A_File_Character_Count = New System.Windows.Forms.Label()
        Me.Label_Split_A_File_File_Stop_At = New System.Windows.Forms.Label()
        Me.NumericUpDown_Split_A_File_File_Stop_At = New System.Windows.Forms.NumericUpDown()
        Me.Label_Split_A_File_File_Lines = New System.Windows.Forms.Label()
        Me.NumericUpDown_Split_A_File_File_Lines = New System.Windows.Forms.NumericUpDown()
        Me.Label_Split_A_File_File_Name = New System.Windows.Forms.Label()
        Me.TextBox_Split_A_File_Name = New System.Windows.Forms.TextBox()
        Me.Button_Renaming_Copy_To_Clipboard = New System.Windows.Forms.Button()
        Me.GroupBox_Trim_File_Name = New System.Windows.Forms.GroupBox()
        Me.Label_Trim_File_Suffix = New System.Windows.Forms.Label()
        Me.TextBox_Trim_File_Suffix_Types = New System.Windows.Forms.TextBox()
        Me.Label_Trim_LR = New System.Windows.Forms.Label()
        Me.ComboBox_Trim_File_Name = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Trim_File_Name_Length = New System.Windows.Forms.NumericUpDown()
        Me.Button_Trim_File_Name = New System.Windows.Forms.Button()
        Me.Button_Preview_Trim_File_Name = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_Rename_To_Files_Suffix_Types = New System.Windows.Forms.Label()
        Me.TextBox_Rename_To_File_Suffix_Types = New System.Windows.Forms.TextBox()
        Me.Label_Rename_From_File_Suffix_Types = New System.Windows.Forms.Label()
        Me.TextBox_Rename_From_File_Suffix_Types = New System.Windows.Forms.TextBox()
        Me.Button_Change_File_Suffix_Types = New System.Windows.Forms.Button()
        Me.Button_Preview_Change_File_Suffix_Types = New System.Windows.Forms.Button()
        Me.GroupBox_Rename = New System.Windows.Forms.GroupBox()
        Me.Button_Use_Last_Filtered_File = New System.Windows.Forms.Button()
        Me.Button_Rename_Files = New System.Windows.Forms.Button()
        Me.Label_File_To_Use_For_Renaming = New System.Windows.Forms.Label()
        Me.TextBox_Rename_File_To_Use = New System.Windows.Forms.TextBox()
        Me.NumericUpDown_From_File_Name_Col = New System.Windows.Forms.NumericUpDown()
        Me.Button_Preview_Rename = New System.Windows.Forms.Button()
        Me.Label_To_File_Name_Suffix = New System.Windows.Forms.Label()
        Me.NumericUpDown_From_File_Name_Suffix_Col = New System.Windows.Forms.NumericUpDown()
        Me.Label_To_File_Name_Prefix = New System.Windows.Forms.Label()
        Me.NumericUpDown_To_File_Name_Col = New System.Windows.Forms.NumericUpDown()
        Me.Label3_From_File_Name_Suffix = New System.Windows.Forms.Label()
        Me.NumericUpDown_To_File_Name_Suffix_Col = New System.Windows.Forms.NumericUpDown()
        Me.Label_From_File_Name_Prefix = New System.Windows.Forms.Label()
        Me.TextBox_Rename_Split_Char = New System.Windows.Forms.TextBox()
        Me.Label_Rename_Split_Char = New System.Windows.Forms.Label()
        Me.ListBox_Rename_Files = New System.Windows.Forms.ListBox()
        Me.Label_Directory_Name = New System.Windows.Forms.Label()
        Me.TextBox_Directory_Name = New System.Windows.Forms.TextBox()
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names = New System.Windows.Forms.GroupBox()
        Me.Label_Rename_File_Types = New System.Windows.Forms.Label()
        Me.TextBox_Rename_File_Suffix_Types = New System.Windows.Forms.TextBox()
        Me.Button_Remove_Non_Numeric = New System.Windows.Forms.Button()
        Me.Button_Preview_Rmove_Non_Numeric = New System.Windows.Forms.Button()
        Me.TextBox_Working_Renaming = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button_Zip = New System.Windows.Forms.Button()
        Me.Button_Unzip = New System.Windows.Forms.Button()
        Me.Button_Move_Email = New System.Windows.Forms.Button()
        Me.ComboBox_Required_Associated_File = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Source_File = New System.Windows.Forms.ComboBox()
        Me.Label_Required_Associated_File = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Email_Minutes = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Email_Hours = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Email_Days = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_Send_An_Email = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Copy_File = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Delete_Source_File = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Email_Details = New System.Windows.Forms.GroupBox()
        Me.ListBox_Email_Message_Options = New System.Windows.Forms.ListBox()
        Me.Label_Email_Output_Message = New System.Windows.Forms.Label()
        Me.CheckBox_Email_BCC_List = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Email_CC_List = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Email_To_List = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Email_Subject = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Email_BCC = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Email_CC = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Email_To = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Email_From = New System.Windows.Forms.ComboBox()
        Me.Label_From = New System.Windows.Forms.Label()
        Me.CheckBox_Email_If_File_Below_Minimum_Size = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Email_Attach_Source_File = New System.Windows.Forms.CheckBox()
        Me.Label_Email_Message = New System.Windows.Forms.Label()
        Me.TextBox_Email_Message = New System.Windows.Forms.TextBox()
        Me.Label_Email_Subject = New System.Windows.Forms.Label()
        Me.Label_Email_Bcc = New System.Windows.Forms.Label()
        Me.Label_Email_CC = New System.Windows.Forms.Label()
        Me.Label_Email_To = New System.Windows.Forms.Label()
        Me.Label_Minimum_Byte_Size = New System.Windows.Forms.Label()
        Me.NumericUpDown_Minimum_Byte_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label_Source_File = New System.Windows.Forms.Label()
        Me.GroupBox_New_File_Details = New System.Windows.Forms.GroupBox()
        Me.CheckBox_MoveEmail_Delete_Old_Directory = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Destination_File = New System.Windows.Forms.ComboBox()
        Me.Label_Destination_File = New System.Windows.Forms.Label()
        Me.TextBox_Email_Working = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.LabelFTP_Required_Associated_File_1 = New System.Windows.Forms.Label()
        Me.Button_FTP_Populate_Fields = New System.Windows.Forms.Button()
        Me.Button_FTP_Upload_Test = New System.Windows.Forms.Button()
        Me.Label_FTP_Local_File = New System.Windows.Forms.Label()
        Me.Button_FTP_Download_Upload = New System.Windows.Forms.Button()
        Me.ComboBox_FTP_File = New System.Windows.Forms.ComboBox()
        Me.ComboBox_FTP_Required_Associated_File = New System.Windows.Forms.ComboBox()
        Me.Label_FTP_Required_Associated_File = New System.Windows.Forms.Label()
        Me.Label_FTP_Process = New System.Windows.Forms.Label()
        Me.Button_FTP_Connect = New System.Windows.Forms.Button()
        Me.TextBox_FTP_Working = New System.Windows.Forms.TextBox()
        Me.ComboBox_Copy_FTP_File_To = New System.Windows.Forms.ComboBox()
        Me.ComboBox_FTP_File_List = New System.Windows.Forms.ComboBox()
        Me.GroupBox_FTP_Log_File = New System.Windows.Forms.GroupBox()
        Me.GroupBox_FTP_Connection = New System.Windows.Forms.GroupBox()
        Me.TextBox_FTP_Single_Connection_Log = New System.Windows.Forms.TextBox()
        Me.CheckBox_FTP_Log_Connection_Transaction = New System.Windows.Forms.CheckBox()
        Me.TextBox_FTP_Connection_Log = New System.Windows.Forms.TextBox()
        Me.CheckBox_FTP_Output_to_file_append = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FTP_Log_File = New System.Windows.Forms.CheckBox()
        Me.ComboBox_FTP_Output_to_file = New System.Windows.Forms.ComboBox()
        Me.Label_FTP_Output_Message = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_FTP_Message = New System.Windows.Forms.TextBox()
        Me.ListBox_FTP_Message_Options = New System.Windows.Forms.ListBox()
        Me.Label_FTP_Output_to_file = New System.Windows.Forms.Label()
        Me.Button_FTP_Add_To_List = New System.Windows.Forms.Button()
        Me.Button_Download_Test = New System.Windows.Forms.Button()
        Me.CheckBox_FTP_Use_List = New System.Windows.Forms.CheckBox()
        Me.Label_FTP_minimum_file_size = New System.Windows.Forms.Label()
        Me.NumericUpDown_FTP_Minimum_file_size = New System.Windows.Forms.NumericUpDown()
        Me.Label_FTP_File_List = New System.Windows.Forms.Label()
        Me.Label_FTP_File = New System.Windows.Forms.Label()
        Me.Label_FTP_Password = New System.Windows.Forms.Label()
        Me.Label_FTP_User = New System.Windows.Forms.Label()
        Me.Label_FTP_URL = New System.Windows.Forms.Label()
        Me.TextBox_FTP_Password = New System.Windows.Forms.TextBox()
        Me.TextBox_FTP_User = New System.Windows.Forms.TextBox()
        Me.TextBox_FTP_URL = New System.Windows.Forms.TextBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Button_View_LinesActual = New System.Windows.Forms.Button()
        Me.Label_View_ActualCounting = New System.Windows.Forms.Label()
        Me.Label_View_LinesActualCount = New System.Windows.Forms.Label()
        Me.Label_View_DisplayedLinesCount = New System.Windows.Forms.Label()
        Me.Label_View_DisplayedLines = New System.Windows.Forms.Label()
        Me.Label_View_LinesGuessCount = New System.Windows.Forms.Label()
        Me.Label_View_LinesGuess = New System.Windows.Forms.Label()
        Me.CheckBox_ViewAutoPretty = New System.Windows.Forms.CheckBox()
        Me.Button_ViewPretty = New System.Windows.Forms.Button()
        Me.Button_ViewStart = New System.Windows.Forms.Button()
        Me.Button_ViewEnd = New System.Windows.Forms.Button()
        Me.Label_Start_Char_Actual_Position = New System.Windows.Forms.Label()
        Me.Label_View_Start_Char_Position = New System.Windows.Forms.Label()
        Me.NumericUpDown_View_FileToDisplay = New System.Windows.Forms.NumericUpDown()
        Me.Button_ViewPageUp = New System.Windows.Forms.Button()
        Me.Button_ViewPageDown = New System.Windows.Forms.Button()
        Me.Label_View_Note = New System.Windows.Forms.Label()
        Me.Label_View_PercentageToStartViewingFrom2 = New System.Windows.Forms.Label()
        Me.Label_View_PercentageToStartViewingFrom1 = New System.Windows.Forms.Label()
        Me.Button_ViewFileToDisplay = New System.Windows.Forms.Button()
        Me.ComboBox_View_FileToDisplay = New System.Windows.Forms.ComboBox()
        Me.Label1_View_FileToDisplay = New System.Windows.Forms.Label()
        Me.RichTextBox_ViewFileToDisplay = New System.Windows.Forms.RichTextBox()
        Me.Label_View_Position = New System.Windows.Forms.Label()
        Me.NumericUpDown_View_Position = New System.Windows.Forms.NumericUpDown()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Label_Edit_RecordCount = New System.Windows.Forms.Label()
        Me.Label_Edit_Records = New System.Windows.Forms.Label()
        Me.RichTextBox_Edit_Output = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_Edit_Source = New System.Windows.Forms.RichTextBox()
        Me.Label_Edit_ChangesCount = New System.Windows.Forms.Label()
        Me.Label_Edit_Changes = New System.Windows.Forms.Label()
        Me.ListBox_Edit_CriteriaMatches = New System.Windows.Forms.ListBox()
        Me.Button_Edit_RunChecks = New System.Windows.Forms.Button()
        Me.ComboBox_Edit_FileToSearch = New System.Windows.Forms.ComboBox()
        Me.Label_Edit_FileToSearch = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox_ProLicence = New System.Windows.Forms.GroupBox()
        Me.Button_Settings_Clear = New System.Windows.Forms.Button()
        Me.TextBox_CodePt5 = New System.Windows.Forms.TextBox()
        Me.Labe_CodePt5 = New System.Windows.Forms.Label()
        Me.Label_Info_Version3 = New System.Windows.Forms.Label()
        Me.Button_GoToWebSite = New System.Windows.Forms.Button()
        Me.Label_PCIDCodeNote = New System.Windows.Forms.Label()
        Me.Button_Settings_Authorise = New System.Windows.Forms.Button()
        Me.Label_Settings_PCIdentityCode = New System.Windows.Forms.Label()
        Me.TextBox_CodePt4 = New System.Windows.Forms.TextBox()
        Me.Labe_CodePt3 = New System.Windows.Forms.Label()
        Me.Label_ThisPc = New System.Windows.Forms.Label()
        Me.TextBox_CodePt3 = New System.Windows.Forms.TextBox()
        Me.TextBox_CodePt1 = New System.Windows.Forms.TextBox()
        Me.Labe_CodePt2 = New System.Windows.Forms.Label()
        Me.Labe_CodePt1 = New System.Windows.Forms.Label()
        Me.TextBox_CodePt2 = New System.Windows.Forms.TextBox()
        Me.GroupBox_Settings_Email = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Settings_Email_Hide_Password = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Settings_Email_EnableSSL = New System.Windows.Forms.ComboBox()
        Me.Label_Settings_Email_EnableSSL = New System.Windows.Forms.Label()
        Me.Label_Settings_Email_To = New System.Windows.Forms.Label()
        Me.TextBox_Settings_Email_To = New System.Windows.Forms.TextBox()
        Me.Button_Settings_Email_Test = New System.Windows.Forms.Button()
        Me.Button_Settings_Email_Save = New System.Windows.Forms.Button()
        Me.Label_Settings_Email_SMTPHost = New System.Windows.Forms.Label()
        Me.TextBox_Settings_Email_SMTPHost = New System.Windows.Forms.TextBox()
        Me.Label_Settings_Email_PortNumber = New System.Windows.Forms.Label()
        Me.TextBox_Settings_Email_PortNumber = New System.Windows.Forms.TextBox()
        Me.Label_Settings_Email_Password = New System.Windows.Forms.Label()
        Me.TextBox_Settings_Email_Password = New System.Windows.Forms.TextBox()
        Me.Label_Settings_Email_UserName = New System.Windows.Forms.Label()
        Me.TextBox_Settings_Email_UserName = New System.Windows.Forms.TextBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label_Info_Version2 = New System.Windows.Forms.Label()
        Me.TextBox_Info_Download = New System.Windows.Forms.TextBox()
        Me.Button_MediaFire_Download = New System.Windows.Forms.Button()
        Me.PictureBox_PelriLioLogo = New System.Windows.Forms.PictureBox()
        Me.Label_Info_Version = New System.Windows.Forms.Label()
        Me.Groupbox_Macro = New System.Windows.Forms.GroupBox()
        Me.Button_Macro_Start = New System.Windows.Forms.Button()
        Me.Button_Macro_Cancel = New System.Windows.Forms.Button()
        Me.Button_Macro_Save = New System.Windows.Forms.Button()
        Me.ComboBox_Macro = New System.Windows.Forms.ComboBox()
        Me.TextBox_Recording_Macro = New System.Windows.Forms.TextBox()
        Me.Textbox_Next_Button = New System.Windows.Forms.Label()
        Me.Button_Macro_Skip = New System.Windows.Forms.Button()
        Me.MenuStripFF = New System.Windows.Forms.MenuStrip()
        Me.MacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExploreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAllFieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScratchPadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.NumericUpDown_Lines_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Lines_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel_Display_Save_Options.SuspendLayout()
        Me.Panel_Display_Records.SuspendLayout()
        CType(Me.NumericUpDown_LimitMatches, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Display_Options.SuspendLayout()
        CType(Me.NumericUpDown_GotoLineNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumericUpDown_LinesToDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_New_Column_Header.SuspendLayout()
        Me.GroupBox_Split.SuspendLayout()
        Me.GroupBox_Filter_TrimPad.SuspendLayout()
        CType(Me.NumericUpDown_Trim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Column_To_Work_On, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Header_Line, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Display_Options.SuspendLayout()
        CType(Me.DataGridView_Results, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Filter_Convert.SuspendLayout()
        CType(Me.NumericUpDown_Filter_MaximumDuplicates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox_Split_A_File.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NumericUpDown_Split_A_File_Record_Stop_At, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown_Split_A_File_Character_Count, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Split_A_File_File_Stop_At, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Split_A_File_File_Lines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Trim_File_Name.SuspendLayout()
        CType(Me.NumericUpDown_Trim_File_Name_Length, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_Rename.SuspendLayout()
        CType(Me.NumericUpDown_From_File_Name_Col, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_From_File_Name_Suffix_Col, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_To_File_Name_Col, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_To_File_Name_Suffix_Col, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.NumericUpDown_Email_Minutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Email_Hours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Email_Days, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Email_Details.SuspendLayout()
        CType(Me.NumericUpDown_Minimum_Byte_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_New_File_Details.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox_FTP_Log_File.SuspendLayout()
        Me.GroupBox_FTP_Connection.SuspendLayout()
        CType(Me.NumericUpDown_FTP_Minimum_file_size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.NumericUpDown_View_FileToDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_View_Position, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox_ProLicence.SuspendLayout()
        Me.GroupBox_Settings_Email.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.PictureBox_PelriLioLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Groupbox_Macro.SuspendLayout()
        Me.MenuStripFF.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_Search
        '
        Me.Button_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Search.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Search.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleGreen
        Me.Button_Search.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Search.Location = New System.Drawing.Point(693, 463)
        Me.Button_Search.Name = "Button_Search"
        Me.Button_Search.Size = New System.Drawing.Size(75, 25)
        Me.Button_Search.TabIndex = 0
        Me.Button_Search.Text = "&Search"
        Me.Button_Search.UseVisualStyleBackColor = False
        '
        'ListBox_Results
        '
        Me.ListBox_Results.AllowDrop = True
        Me.ListBox_Results.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox_Results.BackColor = System.Drawing.Color.White
        Me.ListBox_Results.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_Results.ForeColor = System.Drawing.Color.Black
        Me.ListBox_Results.FormattingEnabled = True
        Me.ListBox_Results.HorizontalScrollbar = True
        Me.ListBox_Results.ItemHeight = 15
        Me.ListBox_Results.Location = New System.Drawing.Point(6, 169)
        Me.ListBox_Results.Name = "ListBox_Results"
        Me.ListBox_Results.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListBox_Results.Size = New System.Drawing.Size(586, 289)
        Me.ListBox_Results.TabIndex = 1
        '
        'Label_File_to_Search
        '
        Me.Label_File_to_Search.AutoSize = True
        Me.Label_File_to_Search.Location = New System.Drawing.Point(5, 8)
        Me.Label_File_to_Search.Name = "Label_File_to_Search"
        Me.Label_File_to_Search.Size = New System.Drawing.Size(72, 13)
        Me.Label_File_to_Search.TabIndex = 3
        Me.Label_File_to_Search.Text = "File to Search"
        '
        'Label_File_To_Use_For_Searching
        '
        Me.Label_File_To_Use_For_Searching.AutoSize = True
        Me.Label_File_To_Use_For_Searching.Location = New System.Drawing.Point(5, 70)
        Me.Label_File_To_Use_For_Searching.Name = "Label_File_To_Use_For_Searching"
        Me.Label_File_To_Use_For_Searching.Size = New System.Drawing.Size(121, 13)
        Me.Label_File_To_Use_For_Searching.TabIndex = 5
        Me.Label_File_To_Use_For_Searching.Text = "File to use for Searching"
        '
        'Button_Copy_To_An_Output_File
        '
        Me.Button_Copy_To_An_Output_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Copy_To_An_Output_File.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Copy_To_An_Output_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Copy_To_An_Output_File.Location = New System.Drawing.Point(613, 390)
        Me.Button_Copy_To_An_Output_File.Name = "Button_Copy_To_An_Output_File"
        Me.Button_Copy_To_An_Output_File.Size = New System.Drawing.Size(75, 25)
        Me.Button_Copy_To_An_Output_File.TabIndex = 6
        Me.Button_Copy_To_An_Output_File.Text = "Sa&ve to file"
        Me.Button_Copy_To_An_Output_File.UseVisualStyleBackColor = False
        '
        'TextBox_Searching
        '
        Me.TextBox_Searching.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Searching.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextBox_Searching.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Searching.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Searching.ForeColor = System.Drawing.Color.Red
        Me.TextBox_Searching.Location = New System.Drawing.Point(618, 484)
        Me.TextBox_Searching.Name = "TextBox_Searching"
        Me.TextBox_Searching.Size = New System.Drawing.Size(150, 31)
        Me.TextBox_Searching.TabIndex = 7
        Me.TextBox_Searching.Text = "Searching..."
        Me.TextBox_Searching.Visible = False
        '
        'CheckBox_Include_Not_Found
        '
        Me.CheckBox_Include_Not_Found.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Include_Not_Found.AutoSize = True
        Me.CheckBox_Include_Not_Found.Location = New System.Drawing.Point(16, 64)
        Me.CheckBox_Include_Not_Found.Name = "CheckBox_Include_Not_Found"
        Me.CheckBox_Include_Not_Found.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox_Include_Not_Found.TabIndex = 8
        Me.CheckBox_Include_Not_Found.Text = "List items not found"
        Me.CheckBox_Include_Not_Found.UseVisualStyleBackColor = True
        '
        'CheckBox_Search_Directory
        '
        Me.CheckBox_Search_Directory.AutoSize = True
        Me.CheckBox_Search_Directory.Location = New System.Drawing.Point(145, 26)
        Me.CheckBox_Search_Directory.Name = "CheckBox_Search_Directory"
        Me.CheckBox_Search_Directory.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox_Search_Directory.TabIndex = 9
        Me.CheckBox_Search_Directory.Text = "Search directory"
        Me.CheckBox_Search_Directory.UseVisualStyleBackColor = True
        '
        'CheckBox_Search_Sub_Directories
        '
        Me.CheckBox_Search_Sub_Directories.AutoSize = True
        Me.CheckBox_Search_Sub_Directories.Location = New System.Drawing.Point(248, 26)
        Me.CheckBox_Search_Sub_Directories.Name = "CheckBox_Search_Sub_Directories"
        Me.CheckBox_Search_Sub_Directories.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox_Search_Sub_Directories.TabIndex = 10
        Me.CheckBox_Search_Sub_Directories.Text = "Search sub directories"
        Me.CheckBox_Search_Sub_Directories.UseVisualStyleBackColor = True
        Me.CheckBox_Search_Sub_Directories.Visible = False
        '
        'CheckBox_Display_Short_File_Name
        '
        Me.CheckBox_Display_Short_File_Name.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_Short_File_Name.AutoSize = True
        Me.CheckBox_Display_Short_File_Name.Location = New System.Drawing.Point(35, 193)
        Me.CheckBox_Display_Short_File_Name.Name = "CheckBox_Display_Short_File_Name"
        Me.CheckBox_Display_Short_File_Name.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox_Display_Short_File_Name.TabIndex = 11
        Me.CheckBox_Display_Short_File_Name.Text = "Display short file name"
        Me.CheckBox_Display_Short_File_Name.UseVisualStyleBackColor = True
        '
        'CheckBox_Search_For_Phrase
        '
        Me.CheckBox_Search_For_Phrase.AutoSize = True
        Me.CheckBox_Search_For_Phrase.Checked = True
        Me.CheckBox_Search_For_Phrase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Search_For_Phrase.Location = New System.Drawing.Point(145, 111)
        Me.CheckBox_Search_For_Phrase.Name = "CheckBox_Search_For_Phrase"
        Me.CheckBox_Search_For_Phrase.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox_Search_For_Phrase.TabIndex = 12
        Me.CheckBox_Search_For_Phrase.Text = "Search for Phrase"
        Me.CheckBox_Search_For_Phrase.UseVisualStyleBackColor = True
        '
        'Button_Stop
        '
        Me.Button_Stop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Stop.BackColor = System.Drawing.Color.Red
        Me.Button_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Stop.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button_Stop.Location = New System.Drawing.Point(613, 463)
        Me.Button_Stop.Name = "Button_Stop"
        Me.Button_Stop.Size = New System.Drawing.Size(75, 25)
        Me.Button_Stop.TabIndex = 13
        Me.Button_Stop.Text = "S&top"
        Me.Button_Stop.UseVisualStyleBackColor = False
        Me.Button_Stop.Visible = False
        '
        'CheckBox_Display_File_Created_Date
        '
        Me.CheckBox_Display_File_Created_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_File_Created_Date.AutoSize = True
        Me.CheckBox_Display_File_Created_Date.Location = New System.Drawing.Point(35, 209)
        Me.CheckBox_Display_File_Created_Date.Name = "CheckBox_Display_File_Created_Date"
        Me.CheckBox_Display_File_Created_Date.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox_Display_File_Created_Date.TabIndex = 14
        Me.CheckBox_Display_File_Created_Date.Text = "Display file created date"
        Me.CheckBox_Display_File_Created_Date.UseVisualStyleBackColor = True
        '
        'Label_Search_File_Types
        '
        Me.Label_Search_File_Types.AutoSize = True
        Me.Label_Search_File_Types.Location = New System.Drawing.Point(5, 45)
        Me.Label_Search_File_Types.Name = "Label_Search_File_Types"
        Me.Label_Search_File_Types.Size = New System.Drawing.Size(100, 13)
        Me.Label_Search_File_Types.TabIndex = 16
        Me.Label_Search_File_Types.Text = "Wildcard file search"
        Me.Label_Search_File_Types.Visible = False
        '
        'CheckBox_Display_File_Updated_Date
        '
        Me.CheckBox_Display_File_Updated_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_File_Updated_Date.AutoSize = True
        Me.CheckBox_Display_File_Updated_Date.Location = New System.Drawing.Point(35, 226)
        Me.CheckBox_Display_File_Updated_Date.Name = "CheckBox_Display_File_Updated_Date"
        Me.CheckBox_Display_File_Updated_Date.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox_Display_File_Updated_Date.TabIndex = 17
        Me.CheckBox_Display_File_Updated_Date.Text = "Display file updated date"
        Me.CheckBox_Display_File_Updated_Date.UseVisualStyleBackColor = True
        '
        'Button_Copy_Files_To_Folder
        '
        Me.Button_Copy_Files_To_Folder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Copy_Files_To_Folder.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Copy_Files_To_Folder.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Copy_Files_To_Folder.Location = New System.Drawing.Point(613, 414)
        Me.Button_Copy_Files_To_Folder.Name = "Button_Copy_Files_To_Folder"
        Me.Button_Copy_Files_To_Folder.Size = New System.Drawing.Size(156, 25)
        Me.Button_Copy_Files_To_Folder.TabIndex = 18
        Me.Button_Copy_Files_To_Folder.Text = "C&opy listed files to a folder"
        Me.Button_Copy_Files_To_Folder.UseVisualStyleBackColor = False
        '
        'CheckBox_Display_Not_Found
        '
        Me.CheckBox_Display_Not_Found.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_Not_Found.AutoSize = True
        Me.CheckBox_Display_Not_Found.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Display_Not_Found.Location = New System.Drawing.Point(35, 79)
        Me.CheckBox_Display_Not_Found.Name = "CheckBox_Display_Not_Found"
        Me.CheckBox_Display_Not_Found.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox_Display_Not_Found.TabIndex = 19
        Me.CheckBox_Display_Not_Found.Text = "Only display <Not found>"
        Me.CheckBox_Display_Not_Found.UseVisualStyleBackColor = True
        Me.CheckBox_Display_Not_Found.Visible = False
        '
        'Label_Searching_File
        '
        Me.Label_Searching_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Searching_File.AutoSize = True
        Me.Label_Searching_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Searching_File.Location = New System.Drawing.Point(9, 487)
        Me.Label_Searching_File.Name = "Label_Searching_File"
        Me.Label_Searching_File.Size = New System.Drawing.Size(10, 12)
        Me.Label_Searching_File.TabIndex = 20
        Me.Label_Searching_File.Text = "a"
        Me.Label_Searching_File.Visible = False
        '
        'Label_Searching_For
        '
        Me.Label_Searching_For.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Searching_For.AutoSize = True
        Me.Label_Searching_For.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Searching_For.Location = New System.Drawing.Point(9, 501)
        Me.Label_Searching_For.Name = "Label_Searching_For"
        Me.Label_Searching_For.Size = New System.Drawing.Size(10, 12)
        Me.Label_Searching_For.TabIndex = 21
        Me.Label_Searching_For.Text = "a"
        Me.Label_Searching_For.Visible = False
        '
        'CheckBox_Case_Sensitive
        '
        Me.CheckBox_Case_Sensitive.AutoSize = True
        Me.CheckBox_Case_Sensitive.Location = New System.Drawing.Point(256, 111)
        Me.CheckBox_Case_Sensitive.Name = "CheckBox_Case_Sensitive"
        Me.CheckBox_Case_Sensitive.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox_Case_Sensitive.TabIndex = 22
        Me.CheckBox_Case_Sensitive.Text = "Case sensitive"
        Me.CheckBox_Case_Sensitive.UseVisualStyleBackColor = True
        '
        'CheckBox_Display_First_Match
        '
        Me.CheckBox_Display_First_Match.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_First_Match.AutoSize = True
        Me.CheckBox_Display_First_Match.Location = New System.Drawing.Point(16, 35)
        Me.CheckBox_Display_First_Match.Name = "CheckBox_Display_First_Match"
        Me.CheckBox_Display_First_Match.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox_Display_First_Match.TabIndex = 23
        Me.CheckBox_Display_First_Match.Text = "1st match only"
        Me.CheckBox_Display_First_Match.UseVisualStyleBackColor = True
        '
        'DateTimePicker_Start
        '
        Me.DateTimePicker_Start.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker_Start.Location = New System.Drawing.Point(643, 6)
        Me.DateTimePicker_Start.Name = "DateTimePicker_Start"
        Me.DateTimePicker_Start.Size = New System.Drawing.Size(127, 20)
        Me.DateTimePicker_Start.TabIndex = 25
        Me.DateTimePicker_Start.Visible = False
        '
        'DateTimePicker_End
        '
        Me.DateTimePicker_End.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker_End.Location = New System.Drawing.Point(643, 29)
        Me.DateTimePicker_End.Name = "DateTimePicker_End"
        Me.DateTimePicker_End.Size = New System.Drawing.Size(127, 20)
        Me.DateTimePicker_End.TabIndex = 26
        Me.DateTimePicker_End.Visible = False
        '
        'Label_Start_Date
        '
        Me.Label_Start_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Start_Date.AutoSize = True
        Me.Label_Start_Date.Location = New System.Drawing.Point(586, 9)
        Me.Label_Start_Date.Name = "Label_Start_Date"
        Me.Label_Start_Date.Size = New System.Drawing.Size(53, 13)
        Me.Label_Start_Date.TabIndex = 27
        Me.Label_Start_Date.Text = "Start date"
        Me.Label_Start_Date.Visible = False
        '
        'Label_End_Date
        '
        Me.Label_End_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_End_Date.AutoSize = True
        Me.Label_End_Date.Location = New System.Drawing.Point(589, 34)
        Me.Label_End_Date.Name = "Label_End_Date"
        Me.Label_End_Date.Size = New System.Drawing.Size(50, 13)
        Me.Label_End_Date.TabIndex = 28
        Me.Label_End_Date.Text = "End date"
        Me.Label_End_Date.Visible = False
        '
        'CheckBox_Use_Date
        '
        Me.CheckBox_Use_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Use_Date.AutoSize = True
        Me.CheckBox_Use_Date.Location = New System.Drawing.Point(704, 52)
        Me.CheckBox_Use_Date.Name = "CheckBox_Use_Date"
        Me.CheckBox_Use_Date.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox_Use_Date.TabIndex = 29
        Me.CheckBox_Use_Date.Text = "Use date"
        Me.CheckBox_Use_Date.UseVisualStyleBackColor = False
        Me.CheckBox_Use_Date.Visible = False
        '
        'CheckBox_Display_Directory_Path
        '
        Me.CheckBox_Display_Directory_Path.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_Directory_Path.AutoSize = True
        Me.CheckBox_Display_Directory_Path.Location = New System.Drawing.Point(16, 143)
        Me.CheckBox_Display_Directory_Path.Name = "CheckBox_Display_Directory_Path"
        Me.CheckBox_Display_Directory_Path.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox_Display_Directory_Path.TabIndex = 31
        Me.CheckBox_Display_Directory_Path.Text = "Display directory path"
        Me.CheckBox_Display_Directory_Path.UseVisualStyleBackColor = True
        Me.CheckBox_Display_Directory_Path.Visible = False
        '
        'NumericUpDown_Lines_After
        '
        Me.NumericUpDown_Lines_After.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Lines_After.Location = New System.Drawing.Point(82, 192)
        Me.NumericUpDown_Lines_After.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDown_Lines_After.Name = "NumericUpDown_Lines_After"
        Me.NumericUpDown_Lines_After.Size = New System.Drawing.Size(45, 20)
        Me.NumericUpDown_Lines_After.TabIndex = 32
        '
        'Label_List_Lines_After
        '
        Me.Label_List_Lines_After.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_List_Lines_After.AutoSize = True
        Me.Label_List_Lines_After.Location = New System.Drawing.Point(2, 195)
        Me.Label_List_Lines_After.Name = "Label_List_Lines_After"
        Me.Label_List_Lines_After.Size = New System.Drawing.Size(71, 13)
        Me.Label_List_Lines_After.TabIndex = 33
        Me.Label_List_Lines_After.Text = "List lines after"
        '
        'Button_Search_In_Results
        '
        Me.Button_Search_In_Results.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Search_In_Results.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Search_In_Results.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Search_In_Results.Location = New System.Drawing.Point(222, 457)
        Me.Button_Search_In_Results.Name = "Button_Search_In_Results"
        Me.Button_Search_In_Results.Size = New System.Drawing.Size(105, 20)
        Me.Button_Search_In_Results.TabIndex = 34
        Me.Button_Search_In_Results.Text = "S&earch within this list"
        Me.Button_Search_In_Results.UseVisualStyleBackColor = False
        Me.Button_Search_In_Results.Visible = False
        '
        'Label_Found
        '
        Me.Label_Found.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Found.AutoSize = True
        Me.Label_Found.Location = New System.Drawing.Point(398, 502)
        Me.Label_Found.Name = "Label_Found"
        Me.Label_Found.Size = New System.Drawing.Size(40, 13)
        Me.Label_Found.TabIndex = 37
        Me.Label_Found.Text = "Found:"
        Me.Label_Found.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Matches_Count
        '
        Me.Label_Matches_Count.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Matches_Count.AutoSize = True
        Me.Label_Matches_Count.Location = New System.Drawing.Point(439, 502)
        Me.Label_Matches_Count.Name = "Label_Matches_Count"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
    End Sub

End Class
