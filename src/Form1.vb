' Declares the main window's controls as Friend WithEvents fields, along with a few form-level
' variables that keep state between event handlers. No control is created here, so every field
' starts as Nothing and must be assigned before it is read. Because the fields are WithEvents, any
' handler attached with a Handles clause follows whichever instance is assigned to the field. The
' tab pages, group boxes and lists are plain fields, so layout and parenting come from wherever
' the controls are constructed, not from these declarations.
Imports System.IO 'This gives access to classes used to read and write to files. For example the Streamwriter Class.
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.IO.Compression


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as the ComponentModel IContainer interface, so it can hold any non-visual components
    ''' that should be disposed together; it is Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes this field visible to any code in the same assembly. WithEvents lets a method
    ''' declare Handles Button_Search.Click, and reassigning the field moves that handler to the new
    ''' button.
    ''' </summary>
    Friend WithEvents Button_Search As System.Windows.Forms.Button
    ''' <summary>
    ''' Items is an object collection, so each added entry is shown through its ToString. Indices
    ''' are zero-based, and SelectedIndex is -1 when nothing is selected, so code must check for -1
    ''' before indexing Items with it.
    ''' </summary>
    Friend WithEvents ListBox_Results As System.Windows.Forms.ListBox
    Friend WithEvents Label_File_to_Search As System.Windows.Forms.Label
    Friend WithEvents Label_File_To_Use_For_Searching As System.Windows.Forms.Label
    Friend WithEvents Button_Copy_To_An_Output_File As System.Windows.Forms.Button
    ''' <summary>
    ''' A TextBox returns an empty string rather than Nothing when it holds no text. A check for
    ''' missing input should therefore test the length of Text, not compare it with Nothing.
    ''' </summary>
    Friend WithEvents TextBox_Searching As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Checked is a Boolean. CheckState adds an Indeterminate value only when ThreeState is on, and
    ''' Checked still reads True in that state.
    ''' </summary>
    Friend WithEvents CheckBox_Include_Not_Found As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Search_Directory As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Search_Sub_Directories As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Display_Short_File_Name As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Search_For_Phrase As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Stop As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Display_File_Created_Date As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Search_File_Types As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Display_File_Updated_Date As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Copy_Files_To_Folder As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Display_Not_Found As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Searching_File As System.Windows.Forms.Label
    Friend WithEvents Label_Searching_For As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Case_Sensitive As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Display_First_Match As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Value is a DateTime that carries a time of day as well as a date. A comparison against
    ''' another DateTime therefore also compares times, unless both sides are cut to their Date part
    ''' first.
    ''' </summary>
    Friend WithEvents DateTimePicker_Start As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' This picker is a separate control from the start picker, and nothing in these declarations
    ''' links the two values.
    ''' </summary>
    Friend WithEvents DateTimePicker_End As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label_Start_Date As System.Windows.Forms.Label
    Friend WithEvents Label_End_Date As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Use_Date As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Display_Directory_Path As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Value is a Decimal kept between Minimum and Maximum, which default to 0 and 100. It must be
    ''' converted before use as a count, and CInt rounds half to even, so 2.5 becomes 2.
    ''' </summary>
    Friend WithEvents NumericUpDown_Lines_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_List_Lines_After As System.Windows.Forms.Label
    Friend WithEvents Button_Search_In_Results As System.Windows.Forms.Button
    Friend WithEvents Label_Found As System.Windows.Forms.Label
    Friend WithEvents Label_Matches_Count As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the same Decimal type as the after count, so the same conversion applies.
    ''' </summary>
    Friend WithEvents NumericUpDown_Lines_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_lList_Lines_Before As System.Windows.Forms.Label
    Friend WithEvents Button_Filter As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Display_File_Name As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Start_Of_Record As System.Windows.Forms.Label
    Friend WithEvents Label_End_Of_Record As System.Windows.Forms.Label
    Friend WithEvents Button_Clear_Rec_Start As System.Windows.Forms.Button
    Friend WithEvents Button_Clear_Rec_End As System.Windows.Forms.Button
    Friend WithEvents Button_Include1 As System.Windows.Forms.Button
    Friend WithEvents Button_Include2 As System.Windows.Forms.Button
    Friend WithEvents Button_Clear_File_To_Search As System.Windows.Forms.Button
    Friend WithEvents Button_Clear_File_To_Use_For_Searching As System.Windows.Forms.Button
    ''' <summary>
    ''' SelectedIndex follows the order of pages in the TabPages collection, not the numbers in the
    ''' TabPage field names. Those numbers run 1, 2, 5, 6, 7, 8, so TabPage5 need not sit at index
    ''' 5.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Rows and Columns are zero-based. When AllowUserToAddRows is True, which is the default, the
    ''' last row is the empty new-row placeholder, so a loop over Rows.Count visits one row more
    ''' than holds data. Cell values are Objects and may be Nothing or DBNull.
    ''' </summary>
    Friend WithEvents DataGridView_Results As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Label_Column_To_Work_On As System.Windows.Forms.Label
    Friend WithEvents Label_File_Name As System.Windows.Forms.Label
    Friend WithEvents Button_Filter_Column As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Split As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Quotes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Space As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Split As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Pipe As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Comma As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A TextBox is not limited to one character unless MaxLength is set to 1. Code that reads this
    ''' as a separator must cope with empty text and with text longer than one character.
    ''' </summary>
    Friend WithEvents TextBox_Split_Char As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Tab As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This is also a Decimal Value. If it is used as a zero-based index, a displayed column number
    ''' of 1 must become index 0.
    ''' </summary>
    Friend WithEvents NumericUpDown_Column_To_Work_On As System.Windows.Forms.NumericUpDown
    Friend WithEvents ListBox_Grid As System.Windows.Forms.ListBox
    Friend WithEvents Button_Use_Highlighted_File As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_Header_Line As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' With the default DropDown style the user can type text that is not among Items.
    ''' SelectedIndex can then be -1 while Text is not empty.
    ''' </summary>
    Friend WithEvents ComboBox_Email_To As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Email_Subject As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Append_Left As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Append_Left As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_Append_Right As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Append_Right As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Found_Filter As System.Windows.Forms.Label
    Friend WithEvents Label_Matches_Count_Filter As System.Windows.Forms.Label
    ''' <summary>
    ''' These three pickers are independent. If they are combined as days, hours and minutes, 1 day,
    ''' 2 hours and 30 minutes gives New TimeSpan(1, 2, 30, 0), which is 1590 minutes in all.
    ''' </summary>
    Friend WithEvents NumericUpDown_Email_Minutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Email_Hours As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Email_Days As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Button_FTP_Connect As System.Windows.Forms.Button
    Friend WithEvents Label_FTP_URL As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting PasswordChar or UseSystemPasswordChar only changes what is drawn on screen. Text
    ''' still returns the plain characters the user entered.
    ''' </summary>
    Friend WithEvents TextBox_FTP_Password As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_FTP_User As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_FTP_URL As System.Windows.Forms.TextBox
    Friend WithEvents Label_FTP_File As System.Windows.Forms.Label
    Friend WithEvents Label_FTP_Password As System.Windows.Forms.Label
    Friend WithEvents Label_FTP_User As System.Windows.Forms.Label
    Friend WithEvents Label_FTP_minimum_file_size As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is Decimal, and a file length is a Long. VB widens the Long to Decimal when comparing
    ''' the two, so the comparison needs no explicit conversion.
    ''' </summary>
    Friend WithEvents NumericUpDown_FTP_Minimum_file_size As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_FTP_File_List As System.Windows.Forms.Label
    Friend WithEvents Label_FTP_Output_to_file As System.Windows.Forms.Label
    Friend WithEvents Label_FTP_Output_Message As System.Windows.Forms.Label
    Friend WithEvents TextBox_FTP_Message As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_FTP_Use_List As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Download_Test As System.Windows.Forms.Button
    Friend WithEvents ListBox_FTP_Message_Options As System.Windows.Forms.ListBox
    Friend WithEvents Button_FTP_Add_To_List As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Trim_File_Name As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Trim_File_Name As System.Windows.Forms.Button
    Friend WithEvents Button_Preview_Trim_File_Name As System.Windows.Forms.Button
    ''' <summary>
    ''' If this count is passed to String.Substring and is larger than the name, Substring throws
    ''' ArgumentOutOfRangeException. VB's Left and Right return the whole string in that case
    ''' instead.
    ''' </summary>
    Friend WithEvents NumericUpDown_Trim_File_Name_Length As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Trim_LR As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Trim_File_Name As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Trim_File_Suffix As System.Windows.Forms.Label
    Friend WithEvents TextBox_Trim_File_Suffix_Types As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Email_BCC_List As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Email_CC_List As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Email_To_List As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox_FolderList As System.Windows.Forms.ListBox
    Friend WithEvents NumericUpDown_LinesToDisplay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Lines_To_Display As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Display_Found As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Do_Not_Display_Found_Line As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Required_Associated_File As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Required_Associated_File As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Source_File As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Recording_Macro As System.Windows.Forms.TextBox
    Friend WithEvents ListBox_Email_Message_Options As System.Windows.Forms.ListBox
    Friend WithEvents Label_Email_Output_Message As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_FTP_File_List As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_FTP_Log_File As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_FTP_Output_to_file As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Copy_FTP_File_To As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Email_Working As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_FTP_Working As System.Windows.Forms.TextBox
    Friend WithEvents Label_FTP_Process As System.Windows.Forms.Label
    Friend WithEvents CheckBox_MoveEmail_Delete_Old_Directory As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox_Settings_Email As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Settings_Email_SMTPHost As System.Windows.Forms.Label
    Friend WithEvents TextBox_Settings_Email_SMTPHost As System.Windows.Forms.TextBox
    Friend WithEvents Label_Settings_Email_PortNumber As System.Windows.Forms.Label
    ''' <summary>
    ''' The port is typed as free text. It must be parsed before use, and Integer.TryParse returns
    ''' False for empty or non-numeric input. Valid TCP ports run from 1 to 65535.
    ''' </summary>
    Friend WithEvents TextBox_Settings_Email_PortNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label_Settings_Email_Password As System.Windows.Forms.Label
    ''' <summary>
    ''' As with the FTP password box, masking affects display only, and Text holds the plain value.
    ''' </summary>
    Friend WithEvents TextBox_Settings_Email_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label_Settings_Email_UserName As System.Windows.Forms.Label
    Friend WithEvents TextBox_Settings_Email_UserName As System.Windows.Forms.TextBox
    Friend WithEvents Button_Settings_Email_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Settings_Email_Test As System.Windows.Forms.Button
    Friend WithEvents Label_Settings_Email_To As System.Windows.Forms.Label
    Friend WithEvents TextBox_Settings_Email_To As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ComboBox yields text or an index, not a Boolean. Its choice must be mapped before it is
    ''' assigned to a Boolean property such as SmtpClient.EnableSsl.
    ''' </summary>
    Friend WithEvents ComboBox_Settings_Email_EnableSSL As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Settings_Email_EnableSSL As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Settings_Email_Hide_Password As System.Windows.Forms.CheckBox
    Friend WithEvents Button_MediaFire_Download As System.Windows.Forms.Button
    Friend WithEvents Button_File_Sort_Results As System.Windows.Forms.Button
    Friend WithEvents TextBox_Info_Download As System.Windows.Forms.TextBox
    Friend WithEvents Label_Info_Version As System.Windows.Forms.Label
    Friend WithEvents Label_Filter_Pad_Columns As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Filter_Pad As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Filter_Sort_Grid As System.Windows.Forms.Button
    Friend WithEvents Label_Filter_Selected_Line_Number As System.Windows.Forms.Label
    Friend WithEvents Label_Filter_Selected_Line As System.Windows.Forms.Label
    Friend WithEvents LabelFTP_Required_Associated_File_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' AppendText adds to the end of the box without the caller rebuilding the whole Text string on
    ''' each line. Unless Multiline is set, the box shows a single line.
    ''' </summary>
    Friend WithEvents TextBox_FTP_Single_Connection_Log As System.Windows.Forms.TextBox
    Friend WithEvents Label_MatchList As System.Windows.Forms.Label
    Friend WithEvents ComboBox_MatchList As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_MatchListLeftmost As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Clear_MatchList As System.Windows.Forms.Button
    Friend WithEvents Button_File_Sort_By_Date As System.Windows.Forms.Button
    ''' <summary>
    ''' Value here is a Decimal as well, and it is bounded by the control's Minimum and Maximum.
    ''' </summary>
    Friend WithEvents NumericUpDown_Filter_MaximumDuplicates As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label_FilterColTotalValue As System.Windows.Forms.Label
    Friend WithEvents Label_FilterColTotal As System.Windows.Forms.Label
    Friend WithEvents CheckBox_File_DisplayFoundCount As System.Windows.Forms.CheckBox
    Friend WithEvents Button_FileNext As System.Windows.Forms.Button
    Friend WithEvents Button_FilePrevious As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Button_Edit_RunChecks As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Edit_FileToSearch As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Edit_FileToSearch As System.Windows.Forms.Label
    ''' <summary>
    ''' The same rules apply as for the other list boxes: zero-based indices, and -1 when nothing is
    ''' selected.
    ''' </summary>
    Friend WithEvents ListBox_Edit_CriteriaMatches As System.Windows.Forms.ListBox
    Friend WithEvents Label_Edit_ChangesCount As System.Windows.Forms.Label
    Friend WithEvents Label_Edit_Changes As System.Windows.Forms.Label
    ''' <summary>
    ''' RichTextBox.Text separates lines with a bare line feed, even when the text was loaded with
    ''' CR LF pairs. A three-line CR LF text therefore becomes two characters shorter, and offsets
    ''' drift by one per line break.
    ''' </summary>
    Friend WithEvents RichTextBox_Edit_Output As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' This box follows the same line-feed rule as the output box. Offsets taken from one
    ''' RichTextBox line up with the other, but not with the raw file.
    ''' </summary>
    Friend WithEvents RichTextBox_Edit_Source As System.Windows.Forms.RichTextBox
    Friend WithEvents Label_Edit_RecordCount As System.Windows.Forms.Label
    Friend WithEvents Label_Edit_Records As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Filter_SaveRemovesRightNulls As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox_PelriLioLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ThisPc As System.Windows.Forms.Label
    Friend WithEvents Label_Settings_PCIdentityCode As System.Windows.Forms.Label
    Friend WithEvents TextBox_CodePt4 As System.Windows.Forms.TextBox
    Friend WithEvents Labe_CodePt3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CodePt3 As System.Windows.Forms.TextBox
    Friend WithEvents Labe_CodePt2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CodePt2 As System.Windows.Forms.TextBox
    Friend WithEvents Labe_CodePt1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CodePt1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_ProLicence As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Settings_Authorise As System.Windows.Forms.Button
    Friend WithEvents Label_Info_Version2 As System.Windows.Forms.Label
    Friend WithEvents Label_PCIDCodeNote As System.Windows.Forms.Label
    Friend WithEvents Button_Delete_Additional_File_Name As System.Windows.Forms.Button
    Friend WithEvents Button_Display_Save_Options_Show As System.Windows.Forms.Button
    Friend WithEvents Label_View_LinesGuessCount As System.Windows.Forms.Label
    Friend WithEvents Label_View_LinesGuess As System.Windows.Forms.Label
    Friend WithEvents Label_View_DisplayedLinesCount As System.Windows.Forms.Label
    Friend WithEvents Label_View_DisplayedLines As System.Windows.Forms.Label
    Friend WithEvents Label_View_LinesActualCount As System.Windows.Forms.Label
    Friend WithEvents Button_View_LinesActual As System.Windows.Forms.Button
    Friend WithEvents Label_View_ActualCounting As System.Windows.Forms.Label

    'Declare Global Variables.
    ''' <summary>
    ''' This holds a date as text rather than as a Date. It must be converted before any date
    ''' comparison or arithmetic, and the conversion can fail if the text is empty or not a
    ''' valid date.
    ''' </summary>
    Dim gv_DateLastUsed As String

    ''' <summary>
    ''' Dim at class level makes this Private to Form1. It stays Nothing until assigned, so calling
    ''' .Length on it first throws NullReferenceException, while VB's Len returns 0.
    ''' </summary>
    Dim gv_split_char_import As String

    ''' <summary>
    ''' Every handler on this form instance shares this value. Path.Combine adds a separator only
    ''' when one is missing: Combine("dir", "a.txt") and Combine("dir\", "a.txt") both give
    ''' dir\a.txt.
    ''' </summary>
    Dim gv_folder As String

    Dim gv_Output_To_File As String
    'This is set to output as an html file and the reason is because html is the only format I have found that allows new lines and spaces in a file and the file names facility will open a file with no extension on a pc
    ' the file name required is code
    Dim gv_Save_Click As String

    'New Columns data variables
    Dim gv_macro_use_saved_data As Boolean

    'Duplicate List Global Variables
    ''' <summary>
    ''' This starts at Date.MinValue, so a time difference taken against it before the first
    ''' click is set will be huge, not zero. Code that measures the gap between clicks must
    ''' allow for that first case.
    ''' </summary>
    Dim gv_LastMouseClick As Date

    ''' <summary>
    ''' Declared without bounds, the array is Nothing until a ReDim runs, so UBound or For Each on
    ''' it before then throws. ReDim Preserve from (0) to (4) keeps element 0 and adds elements 1 to
    ''' 4 as Nothing.
    ''' </summary>
    Dim gv_MatchList() As String 'Array to hold match records
    ''' <summary>
    ''' Int16 holds -32768 to 32767. VB checks integer overflow by default, so adding 1 at 32767
    ''' raises OverflowException rather than wrapping. This count is a separate variable from the
    ''' array, so the two must be updated together.
    ''' </summary>
    Dim gv_MatchListCount As Int16

    'Global variable used to check the tickbox status of the filter columns

    'File View global variables

    'is called from macrosdotcsv or when not in macro mode and the play macro button is clicked by the user

End Class
