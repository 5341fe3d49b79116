Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox_FTP_Required_Associated_File As System.Windows.Forms.ComboBox
    Friend WithEvents Label_FTP_Required_Associated_File As System.Windows.Forms.Label
    Friend WithEvents ComboBox_FTP_File As System.Windows.Forms.ComboBox
    Friend WithEvents Button_FTP_Download_Upload As System.Windows.Forms.Button
    Friend WithEvents CheckBox_FTP_Log_File As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Dequote As System.Windows.Forms.Button
    Friend WithEvents CheckBox_File_Folder_List As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CSV As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Filter_Add_Column As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Filter_Column2 As System.Windows.Forms.Label
    Friend WithEvents Label_Filter_Column1 As System.Windows.Forms.Label
    Friend WithEvents Label_Filter_Or1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Column2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Column1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Filter_Or2 As System.Windows.Forms.Label
    Friend WithEvents Label_Filter_Column3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Column3 As System.Windows.Forms.TextBox
    Friend WithEvents Textbox_Next_Button As System.Windows.Forms.Label
    Friend WithEvents Button_Macro_Skip As System.Windows.Forms.Button
    Friend WithEvents GroupBox_New_Column_Header As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_New_Column_Header As System.Windows.Forms.TextBox
    Friend WithEvents Button_Add_New_Column_Header As System.Windows.Forms.Button
    Friend WithEvents Label_FTP_Local_File As System.Windows.Forms.Label
    Friend WithEvents Button_FTP_Upload_Test As System.Windows.Forms.Button
    Friend WithEvents Button_FTP_Populate_Fields As System.Windows.Forms.Button
    Friend WithEvents CheckBox_HTML_Col_Break As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Renaming_Copy_To_Clipboard As System.Windows.Forms.Button
    Friend WithEvents CheckBox_FTP_Output_to_file_append As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Display_First_Match_All As System.Windows.Forms.CheckBox

    Friend WithEvents GroupBox_Split_A_File As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Split_A_File_File_Record_End As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Split_A_File_File_Record_End As System.Windows.Forms.Label
    Friend WithEvents Label_Split_A_File_File_Lines As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Split_A_File_File_Lines As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Split_A_File_File_Name As System.Windows.Forms.Label
    Friend WithEvents TextBox_Split_A_File_Name As System.Windows.Forms.TextBox
    Friend WithEvents Button_Split_A_File_File As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Split_A_File_File_Record_End_Leftmost As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Split_A_File_File_Stop_At As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Split_A_File_File_Stop_At As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Split_A_File_Record_Stop_At As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Split_A_File_Record_Stop_At As System.Windows.Forms.NumericUpDown
    Friend WithEvents Labelx_Split_A_File_End_Character As System.Windows.Forms.Label
    Friend WithEvents TextBox_Split_A_File_End_Character As System.Windows.Forms.TextBox
    Friend WithEvents Label_Split_A_File_Character_Count As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Split_A_File_Character_Count As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Split_A_File_Record_Label As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Split_A_File_Record_Label As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Split_A_File_Use_Record_Start_In_File_Name As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox_Use_Carat As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Unzip As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Index_Search As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Split_A_File_Index_Instead As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_FTP_Log_Connection_Transaction As System.Windows.Forms.CheckBox

    Friend WithEvents TextBox_FTP_Connection_Log As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_FTP_Connection As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Filter_Convert As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Filter_Convert_To_Columns As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Filter_End_Label_Char As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Filter_End_Of_Record As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Filter_Start_Of_Record As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
