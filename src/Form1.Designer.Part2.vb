Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Drawing.Color
Imports Microsoft.VisualBasic.FileIO
Imports System.Text.Encoding
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Me.Label_Matches_Count.Size = New System.Drawing.Size(13, 13)

        Me.Label_Matches_Count.TabIndex = 38
        Me.Label_Matches_Count.Text = "0"
        Me.Label_Matches_Count.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown_Lines_Before
        '
        Me.NumericUpDown_Lines_Before.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Lines_Before.Location = New System.Drawing.Point(82, 169)
        Me.NumericUpDown_Lines_Before.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDown_Lines_Before.Name = "NumericUpDown_Lines_Before"
        Me.NumericUpDown_Lines_Before.Size = New System.Drawing.Size(45, 20)
        Me.NumericUpDown_Lines_Before.TabIndex = 39
        '
        'Label_lList_Lines_Before
        '
        Me.Label_lList_Lines_Before.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_lList_Lines_Before.AutoSize = True
        Me.Label_lList_Lines_Before.Location = New System.Drawing.Point(2, 172)
        Me.Label_lList_Lines_Before.Name = "Label_lList_Lines_Before"
        Me.Label_lList_Lines_Before.Size = New System.Drawing.Size(80, 13)
        Me.Label_lList_Lines_Before.TabIndex = 40
        Me.Label_lList_Lines_Before.Text = "List lines before"
        '
        'Button_Filter
        '
        Me.Button_Filter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Filter.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Filter.Location = New System.Drawing.Point(613, 438)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(156, 25)
        Me.Button_Filter.TabIndex = 41
        Me.Button_Filter.Text = "&Filter results"
        Me.Button_Filter.UseVisualStyleBackColor = False
        '
        'CheckBox_Display_File_Name
        '
        Me.CheckBox_Display_File_Name.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_File_Name.AutoSize = True
        Me.CheckBox_Display_File_Name.Checked = True
        Me.CheckBox_Display_File_Name.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Display_File_Name.Location = New System.Drawing.Point(16, 177)
        Me.CheckBox_Display_File_Name.Name = "CheckBox_Display_File_Name"
        Me.CheckBox_Display_File_Name.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox_Display_File_Name.TabIndex = 42
        Me.CheckBox_Display_File_Name.Text = "Display file name"
        Me.CheckBox_Display_File_Name.UseVisualStyleBackColor = True
        '
        'Label_Start_Of_Record
        '
        Me.Label_Start_Of_Record.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Start_Of_Record.AutoSize = True
        Me.Label_Start_Of_Record.Location = New System.Drawing.Point(0, 93)
        Me.Label_Start_Of_Record.Name = "Label_Start_Of_Record"
        Me.Label_Start_Of_Record.Size = New System.Drawing.Size(50, 13)
        Me.Label_Start_Of_Record.TabIndex = 45
        Me.Label_Start_Of_Record.Text = "Rec start"
        '
        'Label_End_Of_Record
        '
        Me.Label_End_Of_Record.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_End_Of_Record.AutoSize = True
        Me.Label_End_Of_Record.Location = New System.Drawing.Point(-1, 118)
        Me.Label_End_Of_Record.Name = "Label_End_Of_Record"
        Me.Label_End_Of_Record.Size = New System.Drawing.Size(48, 13)
        Me.Label_End_Of_Record.TabIndex = 46
        Me.Label_End_Of_Record.Text = "Rec end"
        '
        'Button_Clear_Rec_Start
        '
        Me.Button_Clear_Rec_Start.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Clear_Rec_Start.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_Rec_Start.Location = New System.Drawing.Point(160, 94)
        Me.Button_Clear_Rec_Start.Name = "Button_Clear_Rec_Start"
        Me.Button_Clear_Rec_Start.Size = New System.Drawing.Size(18, 14)
        Me.Button_Clear_Rec_Start.TabIndex = 47
        Me.Button_Clear_Rec_Start.Text = "*"
        Me.Button_Clear_Rec_Start.UseVisualStyleBackColor = False
        '
        'Button_Clear_Rec_End
        '
        Me.Button_Clear_Rec_End.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Clear_Rec_End.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_Rec_End.Location = New System.Drawing.Point(160, 117)
        Me.Button_Clear_Rec_End.Name = "Button_Clear_Rec_End"
        Me.Button_Clear_Rec_End.Size = New System.Drawing.Size(18, 14)
        Me.Button_Clear_Rec_End.TabIndex = 48
        Me.Button_Clear_Rec_End.Text = "*"
        Me.Button_Clear_Rec_End.UseVisualStyleBackColor = False
        '
        'Button_Include1
        '
        Me.Button_Include1.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Include1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Include1.Location = New System.Drawing.Point(405, 68)
        Me.Button_Include1.Name = "Button_Include1"
        Me.Button_Include1.Size = New System.Drawing.Size(45, 20)
        Me.Button_Include1.TabIndex = 49
        Me.Button_Include1.Text = "and"
        Me.Button_Include1.UseVisualStyleBackColor = False
        '
        'Button_Include2
        '
        Me.Button_Include2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Include2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Include2.Location = New System.Drawing.Point(405, 91)
        Me.Button_Include2.Name = "Button_Include2"
        Me.Button_Include2.Size = New System.Drawing.Size(45, 20)
        Me.Button_Include2.TabIndex = 50
        Me.Button_Include2.Text = "and"
        Me.Button_Include2.UseVisualStyleBackColor = False
        '
        'Button_Clear_File_To_Search
        '
        Me.Button_Clear_File_To_Search.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_File_To_Search.Location = New System.Drawing.Point(125, 8)
        Me.Button_Clear_File_To_Search.Name = "Button_Clear_File_To_Search"
        Me.Button_Clear_File_To_Search.Size = New System.Drawing.Size(18, 14)
        Me.Button_Clear_File_To_Search.TabIndex = 51
        Me.Button_Clear_File_To_Search.Text = "*"
        Me.Button_Clear_File_To_Search.UseVisualStyleBackColor = False
        '
        'Button_Clear_File_To_Use_For_Searching
        '
        Me.Button_Clear_File_To_Use_For_Searching.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_File_To_Use_For_Searching.Location = New System.Drawing.Point(124, 70)
        Me.Button_Clear_File_To_Use_For_Searching.Name = "Button_Clear_File_To_Use_For_Searching"
        Me.Button_Clear_File_To_Use_For_Searching.Size = New System.Drawing.Size(18, 14)
        Me.Button_Clear_File_To_Use_For_Searching.TabIndex = 52
        Me.Button_Clear_File_To_Use_For_Searching.Text = "*"
        Me.Button_Clear_File_To_Use_For_Searching.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(0, 18)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(785, 544)
        Me.TabControl1.TabIndex = 53
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.Panel_Display_Save_Options)
        Me.TabPage1.Controls.Add(Me.Panel_Display_Records)
        Me.TabPage1.Controls.Add(Me.Panel_Display_Options)
        Me.TabPage1.Controls.Add(Me.Button_Display_Records_Show)
        Me.TabPage1.Controls.Add(Me.Button_Display_Options_Show)
        Me.TabPage1.Controls.Add(Me.Button_Clear_Search_File_Types)
        Me.TabPage1.Controls.Add(Me.ListBox_Results)
        Me.TabPage1.Controls.Add(Me.ListBox_FolderList)
        Me.TabPage1.Controls.Add(Me.CheckBox_Use_Original_File)
        Me.TabPage1.Controls.Add(Me.ComboBox_MatchList)
        Me.TabPage1.Controls.Add(Me.Button_Clear_Additional_Phrase1)
        Me.TabPage1.Controls.Add(Me.Button_Clear_Additional_Phrase)
        Me.TabPage1.Controls.Add(Me.CheckBox_Append_All_Search_Matches)
        Me.TabPage1.Controls.Add(Me.CheckBox_OneRecordPerLine)
        Me.TabPage1.Controls.Add(Me.CheckBox_Exact_Match)
        Me.TabPage1.Controls.Add(Me.CheckBox_ResultsOnSingleLine)
        Me.TabPage1.Controls.Add(Me.CheckBox_SearchBackwards)
        Me.TabPage1.Controls.Add(Me.Label_Matches_Count_Temp)
        Me.TabPage1.Controls.Add(Me.Label_File_Selected_Line_Number)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Button_GotoLineNumber)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_GotoLineNumber)
        Me.TabPage1.Controls.Add(Me.Button_FilePrevious)
        Me.TabPage1.Controls.Add(Me.Button_FileNext)
        Me.TabPage1.Controls.Add(Me.Button_Copy_Results_To_Clipboard)
        Me.TabPage1.Controls.Add(Me.Button_Copy_To_An_Output_File)
        Me.TabPage1.Controls.Add(Me.Button_File_Sort_By_Date)
        Me.TabPage1.Controls.Add(Me.Button_Clear_MatchList)
        Me.TabPage1.Controls.Add(Me.CheckBox_MatchListLeftmost)
        Me.TabPage1.Controls.Add(Me.Label_MatchList)
        Me.TabPage1.Controls.Add(Me.Button_Stop)
        Me.TabPage1.Controls.Add(Me.Button_Search)
        Me.TabPage1.Controls.Add(Me.Button_File_Sort_Results)
        Me.TabPage1.Controls.Add(Me.CheckBox_Index_Search)
        Me.TabPage1.Controls.Add(Me.CheckBox_Use_Carat)
        Me.TabPage1.Controls.Add(Me.CheckBox_CSV)
        Me.TabPage1.Controls.Add(Me.Button_Search_Source_Clipboard)
        Me.TabPage1.Controls.Add(Me.ComboBox_Additional_Phrase1)
        Me.TabPage1.Controls.Add(Me.ComboBox_Additional_Phrase)
        Me.TabPage1.Controls.Add(Me.Button_Non_Numeric)
        Me.TabPage1.Controls.Add(Me.ComboBox_Search_File_Types)
        Me.TabPage1.Controls.Add(Me.ComboBox_List_To_Find)
        Me.TabPage1.Controls.Add(Me.ComboBox_File_To_Search)
        Me.TabPage1.Controls.Add(Me.Button_ISBN10)
        Me.TabPage1.Controls.Add(Me.Button_ISBN13)
        Me.TabPage1.Controls.Add(Me.Button_View_Highlighted_File)
        Me.TabPage1.Controls.Add(Me.Label_Found)
        Me.TabPage1.Controls.Add(Me.Label_Matches_Count)
        Me.TabPage1.Controls.Add(Me.Button_Search_Within_Clip_Board)
        Me.TabPage1.Controls.Add(Me.Button_Clear_Results)
        Me.TabPage1.Controls.Add(Me.Button_Use_Highlighted_File)
        Me.TabPage1.Controls.Add(Me.Button_Clear_File_To_Use_For_Searching)
        Me.TabPage1.Controls.Add(Me.Button_Clear_File_To_Search)
        Me.TabPage1.Controls.Add(Me.Button_Include2)
        Me.TabPage1.Controls.Add(Me.Button_Copy_Files_To_Folder)
        Me.TabPage1.Controls.Add(Me.Button_Include1)
        Me.TabPage1.Controls.Add(Me.Button_Filter)
        Me.TabPage1.Controls.Add(Me.Button_Search_In_Results)
        Me.TabPage1.Controls.Add(Me.CheckBox_Use_Date)
        Me.TabPage1.Controls.Add(Me.CheckBox_Case_Sensitive)
        Me.TabPage1.Controls.Add(Me.Label_End_Date)
        Me.TabPage1.Controls.Add(Me.Label_Search_File_Types)
        Me.TabPage1.Controls.Add(Me.Label_Start_Date)
        Me.TabPage1.Controls.Add(Me.CheckBox_Search_For_Phrase)
        Me.TabPage1.Controls.Add(Me.CheckBox_Search_Sub_Directories)
        Me.TabPage1.Controls.Add(Me.DateTimePicker_Start)
        Me.TabPage1.Controls.Add(Me.CheckBox_Search_Directory)
        Me.TabPage1.Controls.Add(Me.Label_File_To_Use_For_Searching)
        Me.TabPage1.Controls.Add(Me.Label_Searching_For)
        Me.TabPage1.Controls.Add(Me.Label_Searching_File)
        Me.TabPage1.Controls.Add(Me.Label_File_to_Search)
        Me.TabPage1.Controls.Add(Me.DateTimePicker_End)
        Me.TabPage1.Controls.Add(Me.CheckBox_File_Folder_List)
        Me.TabPage1.Controls.Add(Me.TextBox_Searching)
        Me.TabPage1.Controls.Add(Me.Button_Display_Save_Options_Show)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(777, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "File"
        '
        'Panel_Display_Save_Options
        '
        Me.Panel_Display_Save_Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Display_Save_Options.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel_Display_Save_Options.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Display_Save_Options.Controls.Add(Me.TextBox_Display_Save_Options_Intructions)
        Me.Panel_Display_Save_Options.Controls.Add(Me.Button_Display_Save_Options_Hide)
        Me.Panel_Display_Save_Options.Controls.Add(Me.ComboBox_Additional_File_Name)
        Me.Panel_Display_Save_Options.Controls.Add(Me.Label_Save_Options)
        Me.Panel_Display_Save_Options.Controls.Add(Me.Button_Delete_Additional_File_Name)
        Me.Panel_Display_Save_Options.Location = New System.Drawing.Point(598, 166)
        Me.Panel_Display_Save_Options.Name = "Panel_Display_Save_Options"
        Me.Panel_Display_Save_Options.Size = New System.Drawing.Size(182, 251)
        Me.Panel_Display_Save_Options.TabIndex = 112
        Me.Panel_Display_Save_Options.Visible = False
        '
        'TextBox_Display_Save_Options_Intructions
        '
        Me.TextBox_Display_Save_Options_Intructions.Location = New System.Drawing.Point(5, 29)
        Me.TextBox_Display_Save_Options_Intructions.Multiline = True
        Me.TextBox_Display_Save_Options_Intructions.Name = "TextBox_Display_Save_Options_Intructions"
        Me.TextBox_Display_Save_Options_Intructions.Size = New System.Drawing.Size(167, 107)
        Me.TextBox_Display_Save_Options_Intructions.TabIndex = 69
        Me.TextBox_Display_Save_Options_Intructions.Text = "Enter an any additional file name information that you would like added to your f" & _
            "ile names when you save them." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You may" & _
            " use %DD%%MM%%YYYY%"
        '
        'Button_Display_Save_Options_Hide
        '
        Me.Button_Display_Save_Options_Hide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Display_Save_Options_Hide.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Display_Save_Options_Hide.Location = New System.Drawing.Point(99, 5)
        Me.Button_Display_Save_Options_Hide.Name = "Button_Display_Save_Options_Hide"
        Me.Button_Display_Save_Options_Hide.Size = New System.Drawing.Size(75, 20)
        Me.Button_Display_Save_Options_Hide.TabIndex = 58
        Me.Button_Display_Save_Options_Hide.Text = "Save op.. >>"
        Me.Button_Display_Save_Options_Hide.UseVisualStyleBackColor = True
        '
        'ComboBox_Additional_File_Name
        '
        Me.ComboBox_Additional_File_Name.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Additional_File_Name.FormattingEnabled = True
        Me.ComboBox_Additional_File_Name.Location = New System.Drawing.Point(5, 197)
        Me.ComboBox_Additional_File_Name.MaxDropDownItems = 20
        Me.ComboBox_Additional_File_Name.Name = "ComboBox_Additional_File_Name"
        Me.ComboBox_Additional_File_Name.Size = New System.Drawing.Size(153, 21)
        Me.ComboBox_Additional_File_Name.TabIndex = 68
        '
        'Label_Save_Options
        '
        Me.Label_Save_Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Save_Options.AutoSize = True
        Me.Label_Save_Options.Location = New System.Drawing.Point(2, 8)
        Me.Label_Save_Options.Name = "Label_Save_Options"
        Me.Label_Save_Options.Size = New System.Drawing.Size(69, 13)
        Me.Label_Save_Options.TabIndex = 45
        Me.Label_Save_Options.Text = "Save options"
        '
        'Button_Delete_Additional_File_Name
        '
        Me.Button_Delete_Additional_File_Name.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Delete_Additional_File_Name.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Delete_Additional_File_Name.Location = New System.Drawing.Point(159, 202)
        Me.Button_Delete_Additional_File_Name.Name = "Button_Delete_Additional_File_Name"
        Me.Button_Delete_Additional_File_Name.Size = New System.Drawing.Size(18, 14)
        Me.Button_Delete_Additional_File_Name.TabIndex = 47
        Me.Button_Delete_Additional_File_Name.Text = "*"
        Me.Button_Delete_Additional_File_Name.UseVisualStyleBackColor = False
        '
        'Panel_Display_Records
        '
        Me.Panel_Display_Records.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Display_Records.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel_Display_Records.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Display_Records.Controls.Add(Me.CheckBox_RecStart_RecEnd_Labels)
        Me.Panel_Display_Records.Controls.Add(Me.Button_Display_Records_Hide)
        Me.Panel_Display_Records.Controls.Add(Me.ComboBox_Start_Of_Record)
        Me.Panel_Display_Records.Controls.Add(Me.Label_List_Lines_After)
        Me.Panel_Display_Records.Controls.Add(Me.NumericUpDown_Lines_After)
        Me.Panel_Display_Records.Controls.Add(Me.NumericUpDown_Lines_Before)
        Me.Panel_Display_Records.Controls.Add(Me.Label_lList_Lines_Before)
        Me.Panel_Display_Records.Controls.Add(Me.Label_Start_Of_Record)
        Me.Panel_Display_Records.Controls.Add(Me.Label_End_Of_Record)
        Me.Panel_Display_Records.Controls.Add(Me.Button_Clear_Rec_Start)
        Me.Panel_Display_Records.Controls.Add(Me.Button_Clear_Rec_End)
        Me.Panel_Display_Records.Controls.Add(Me.ComboBox_End_Of_Record)
        Me.Panel_Display_Records.Controls.Add(Me.CheckBox_Indent)
        Me.Panel_Display_Records.Controls.Add(Me.NumericUpDown_LimitMatches)
        Me.Panel_Display_Records.Controls.Add(Me.Label_LimitMatches)
        Me.Panel_Display_Records.Location = New System.Drawing.Point(598, 139)
        Me.Panel_Display_Records.Name = "Panel_Display_Records"
        Me.Panel_Display_Records.Size = New System.Drawing.Size(182, 251)
        Me.Panel_Display_Records.TabIndex = 111
        Me.Panel_Display_Records.Visible = False
        '
        'CheckBox_RecStart_RecEnd_Labels
        '
        Me.CheckBox_RecStart_RecEnd_Labels.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_RecStart_RecEnd_Labels.AutoSize = True
        Me.CheckBox_RecStart_RecEnd_Labels.Location = New System.Drawing.Point(29, 106)
        Me.CheckBox_RecStart_RecEnd_Labels.Name = "CheckBox_RecStart_RecEnd_Labels"
        Me.CheckBox_RecStart_RecEnd_Labels.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_RecStart_RecEnd_Labels.TabIndex = 97
        Me.CheckBox_RecStart_RecEnd_Labels.UseVisualStyleBackColor = True
        '
        'Button_Display_Records_Hide
        '
        Me.Button_Display_Records_Hide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Display_Records_Hide.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Display_Records_Hide.Location = New System.Drawing.Point(99, 5)
        Me.Button_Display_Records_Hide.Name = "Button_Display_Records_Hide"
        Me.Button_Display_Records_Hide.Size = New System.Drawing.Size(75, 20)
        Me.Button_Display_Records_Hide.TabIndex = 58
        Me.Button_Display_Records_Hide.Text = "Records >>"
        Me.Button_Display_Records_Hide.UseVisualStyleBackColor = True
        '
        'ComboBox_Start_Of_Record
        '
        Me.ComboBox_Start_Of_Record.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Start_Of_Record.FormattingEnabled = True
        Me.ComboBox_Start_Of_Record.Location = New System.Drawing.Point(47, 89)
        Me.ComboBox_Start_Of_Record.MaxDropDownItems = 20
        Me.ComboBox_Start_Of_Record.Name = "ComboBox_Start_Of_Record"
        Me.ComboBox_Start_Of_Record.Size = New System.Drawing.Size(112, 21)
        Me.ComboBox_Start_Of_Record.TabIndex = 68
        '
        'ComboBox_End_Of_Record
        '
        Me.ComboBox_End_Of_Record.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_End_Of_Record.FormattingEnabled = True
        Me.ComboBox_End_Of_Record.Location = New System.Drawing.Point(47, 113)
        Me.ComboBox_End_Of_Record.MaxDropDownItems = 20
        Me.ComboBox_End_Of_Record.Name = "ComboBox_End_Of_Record"
        Me.ComboBox_End_Of_Record.Size = New System.Drawing.Size(112, 21)
        Me.ComboBox_End_Of_Record.TabIndex = 69
        '
        'CheckBox_Indent
        '
        Me.CheckBox_Indent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Indent.AutoSize = True
        Me.CheckBox_Indent.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Indent.Location = New System.Drawing.Point(128, 183)
        Me.CheckBox_Indent.Name = "CheckBox_Indent"
        Me.CheckBox_Indent.Size = New System.Drawing.Size(50, 16)
        Me.CheckBox_Indent.TabIndex = 73
        Me.CheckBox_Indent.Text = "Indent"
        Me.CheckBox_Indent.UseVisualStyleBackColor = True
        '
        'NumericUpDown_LimitMatches
        '
        Me.NumericUpDown_LimitMatches.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_LimitMatches.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_LimitMatches.Location = New System.Drawing.Point(80, 33)
        Me.NumericUpDown_LimitMatches.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumericUpDown_LimitMatches.Name = "NumericUpDown_LimitMatches"
        Me.NumericUpDown_LimitMatches.Size = New System.Drawing.Size(79, 20)
        Me.NumericUpDown_LimitMatches.TabIndex = 101
        '
        'Label_LimitMatches
        '
        Me.Label_LimitMatches.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_LimitMatches.AutoSize = True
        Me.Label_LimitMatches.Location = New System.Drawing.Point(0, 36)
        Me.Label_LimitMatches.Name = "Label_LimitMatches"
        Me.Label_LimitMatches.Size = New System.Drawing.Size(70, 13)
        Me.Label_LimitMatches.TabIndex = 102
        Me.Label_LimitMatches.Text = "Max matches"
        Me.Label_LimitMatches.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Display_Options
        '
        Me.Panel_Display_Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Display_Options.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel_Display_Options.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Display_Options.Controls.Add(Me.Button_Display_Options_Hide)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_First_Match_All)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_File_Size)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_First_Match)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_Directory_Path)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_Not_Found)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_File_Name)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_File_Updated_Date)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_File_Created_Date)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_Short_File_Name)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Include_Not_Found)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_Item_Found)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Display_Found)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_Do_Not_Display_Found_Line)
        Me.Panel_Display_Options.Controls.Add(Me.CheckBox_File_DisplayFoundCount)
        Me.Panel_Display_Options.Location = New System.Drawing.Point(598, 111)
        Me.Panel_Display_Options.Name = "Panel_Display_Options"
        Me.Panel_Display_Options.Size = New System.Drawing.Size(182, 279)
        Me.Panel_Display_Options.TabIndex = 110
        '
        'Button_Display_Options_Hide
        '
        Me.Button_Display_Options_Hide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Display_Options_Hide.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Display_Options_Hide.Location = New System.Drawing.Point(99, 5)
        Me.Button_Display_Options_Hide.Name = "Button_Display_Options_Hide"
        Me.Button_Display_Options_Hide.Size = New System.Drawing.Size(75, 20)
        Me.Button_Display_Options_Hide.TabIndex = 58
        Me.Button_Display_Options_Hide.Text = "Options >>"
        Me.Button_Display_Options_Hide.UseVisualStyleBackColor = True
        '
        'CheckBox_Display_First_Match_All
        '
        Me.CheckBox_Display_First_Match_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_First_Match_All.AutoSize = True
        Me.CheckBox_Display_First_Match_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Display_First_Match_All.Location = New System.Drawing.Point(35, 50)
        Me.CheckBox_Display_First_Match_All.Name = "CheckBox_Display_First_Match_All"
        Me.CheckBox_Display_First_Match_All.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox_Display_First_Match_All.TabIndex = 79
        Me.CheckBox_Display_First_Match_All.Text = "Trim search list"
        Me.CheckBox_Display_First_Match_All.UseVisualStyleBackColor = True
        Me.CheckBox_Display_First_Match_All.Visible = False
        '
        'CheckBox_Display_File_Size
        '
        Me.CheckBox_Display_File_Size.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_File_Size.AutoSize = True
        Me.CheckBox_Display_File_Size.Location = New System.Drawing.Point(35, 244)
        Me.CheckBox_Display_File_Size.Name = "CheckBox_Display_File_Size"
        Me.CheckBox_Display_File_Size.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox_Display_File_Size.TabIndex = 91
        Me.CheckBox_Display_File_Size.Text = "Display file size"
        Me.CheckBox_Display_File_Size.UseVisualStyleBackColor = True
        '
        'CheckBox_Display_Item_Found
        '
        Me.CheckBox_Display_Item_Found.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_Item_Found.AutoSize = True
        Me.CheckBox_Display_Item_Found.Location = New System.Drawing.Point(16, 94)
        Me.CheckBox_Display_Item_Found.Name = "CheckBox_Display_Item_Found"
        Me.CheckBox_Display_Item_Found.Size = New System.Drawing.Size(147, 17)
        Me.CheckBox_Display_Item_Found.TabIndex = 70
        Me.CheckBox_Display_Item_Found.Text = "Display found search item"
        Me.CheckBox_Display_Item_Found.UseVisualStyleBackColor = True
        '
        'CheckBox_Display_Found
        '
        Me.CheckBox_Display_Found.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Display_Found.AutoSize = True
        Me.CheckBox_Display_Found.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Display_Found.Location = New System.Drawing.Point(35, 110)
        Me.CheckBox_Display_Found.Name = "CheckBox_Display_Found"
        Me.CheckBox_Display_Found.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox_Display_Found.TabIndex = 75
        Me.CheckBox_Display_Found.Text = "Only display <Found>"
        Me.CheckBox_Display_Found.UseVisualStyleBackColor = True
        Me.CheckBox_Display_Found.Visible = False
        '
        'CheckBox_Do_Not_Display_Found_Line
        '
        Me.CheckBox_Do_Not_Display_Found_Line.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Do_Not_Display_Found_Line.AutoSize = True
        Me.CheckBox_Do_Not_Display_Found_Line.Location = New System.Drawing.Point(16, 126)
        Me.CheckBox_Do_Not_Display_Found_Line.Name = "CheckBox_Do_Not_Display_Found_Line"
        Me.CheckBox_Do_Not_Display_Found_Line.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox_Do_Not_Display_Found_Line.TabIndex = 76
        Me.CheckBox_Do_Not_Display_Found_Line.Text = "Do not display found line"
        Me.CheckBox_Do_Not_Display_Found_Line.UseVisualStyleBackColor = True
        '
        'CheckBox_File_DisplayFoundCount
        '
        Me.CheckBox_File_DisplayFoundCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_File_DisplayFoundCount.AutoSize = True
        Me.CheckBox_File_DisplayFoundCount.Location = New System.Drawing.Point(16, 160)
        Me.CheckBox_File_DisplayFoundCount.Name = "CheckBox_File_DisplayFoundCount"
        Me.CheckBox_File_DisplayFoundCount.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox_File_DisplayFoundCount.TabIndex = 90
        Me.CheckBox_File_DisplayFoundCount.Text = "Display found lines count"
        Me.CheckBox_File_DisplayFoundCount.UseVisualStyleBackColor = True
        '
        'Button_Display_Records_Show
        '
        Me.Button_Display_Records_Show.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Display_Records_Show.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Display_Records_Show.Location = New System.Drawing.Point(698, 145)
        Me.Button_Display_Records_Show.Name = "Button_Display_Records_Show"
        Me.Button_Display_Records_Show.Size = New System.Drawing.Size(75, 20)
        Me.Button_Display_Records_Show.TabIndex = 112
        Me.Button_Display_Records_Show.Text = "<< Records"
        Me.Button_Display_Records_Show.UseVisualStyleBackColor = True
        '
        'Button_Display_Options_Show
        '
        Me.Button_Display_Options_Show.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Display_Options_Show.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Display_Options_Show.Location = New System.Drawing.Point(698, 117)
        Me.Button_Display_Options_Show.Name = "Button_Display_Options_Show"
        Me.Button_Display_Options_Show.Size = New System.Drawing.Size(75, 20)
        Me.Button_Display_Options_Show.TabIndex = 111
        Me.Button_Display_Options_Show.Text = "<< Options show"
        Me.Button_Display_Options_Show.UseVisualStyleBackColor = True
        '
        'Button_Clear_Search_File_Types
        '
        Me.Button_Clear_Search_File_Types.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_Search_File_Types.Location = New System.Drawing.Point(124, 44)
        Me.Button_Clear_Search_File_Types.Name = "Button_Clear_Search_File_Types"
        Me.Button_Clear_Search_File_Types.Size = New System.Drawing.Size(18, 14)
        Me.Button_Clear_Search_File_Types.TabIndex = 109
        Me.Button_Clear_Search_File_Types.Text = "*"
        Me.Button_Clear_Search_File_Types.UseVisualStyleBackColor = False
        Me.Button_Clear_Search_File_Types.Visible = False
        '
        'ListBox_FolderList
        '
        Me.ListBox_FolderList.FormattingEnabled = True
        Me.ListBox_FolderList.Location = New System.Drawing.Point(6, 269)
        Me.ListBox_FolderList.Name = "ListBox_FolderList"
        Me.ListBox_FolderList.Size = New System.Drawing.Size(554, 186)
        Me.ListBox_FolderList.TabIndex = 74
        Me.ListBox_FolderList.Visible = False
        '
        'CheckBox_Use_Original_File
        '
        Me.CheckBox_Use_Original_File.AutoSize = True
        Me.CheckBox_Use_Original_File.Location = New System.Drawing.Point(466, 127)
        Me.CheckBox_Use_Original_File.Name = "CheckBox_Use_Original_File"
        Me.CheckBox_Use_Original_File.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox_Use_Original_File.TabIndex = 108
        Me.CheckBox_Use_Original_File.Text = "Use live file"
        Me.CheckBox_Use_Original_File.UseVisualStyleBackColor = True
        '
        'ComboBox_MatchList
        '
        Me.ComboBox_MatchList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_MatchList.FormattingEnabled = True
        Me.ComboBox_MatchList.Location = New System.Drawing.Point(207, 145)
        Me.ComboBox_MatchList.MaxDropDownItems = 20
        Me.ComboBox_MatchList.Name = "ComboBox_MatchList"
        Me.ComboBox_MatchList.Size = New System.Drawing.Size(365, 21)
        Me.ComboBox_MatchList.TabIndex = 85
        '
        'Button_Clear_Additional_Phrase1
        '
        Me.Button_Clear_Additional_Phrase1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Clear_Additional_Phrase1.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_Additional_Phrase1.Location = New System.Drawing.Point(583, 95)
        Me.Button_Clear_Additional_Phrase1.Name = "Button_Clear_Additional_Phrase1"
        Me.Button_Clear_Additional_Phrase1.Size = New System.Drawing.Size(18, 14)
        Me.Button_Clear_Additional_Phrase1.TabIndex = 107
        Me.Button_Clear_Additional_Phrase1.Text = "*"
        Me.Button_Clear_Additional_Phrase1.UseVisualStyleBackColor = False
        '
        'Button_Clear_Additional_Phrase
        '
        Me.Button_Clear_Additional_Phrase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Clear_Additional_Phrase.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_Additional_Phrase.Location = New System.Drawing.Point(583, 72)
        Me.Button_Clear_Additional_Phrase.Name = "Button_Clear_Additional_Phrase"
        Me.Button_Clear_Additional_Phrase.Size = New System.Drawing.Size(18, 14)
        Me.Button_Clear_Additional_Phrase.TabIndex = 106
        Me.Button_Clear_Additional_Phrase.Text = "*"
        Me.Button_Clear_Additional_Phrase.UseVisualStyleBackColor = False
        '
        'CheckBox_Append_All_Search_Matches
        '
        Me.CheckBox_Append_All_Search_Matches.AutoSize = True
        Me.CheckBox_Append_All_Search_Matches.Location = New System.Drawing.Point(466, 112)
        Me.CheckBox_Append_All_Search_Matches.Name = "CheckBox_Append_All_Search_Matches"
        Me.CheckBox_Append_All_Search_Matches.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox_Append_All_Search_Matches.TabIndex = 72
        Me.CheckBox_Append_All_Search_Matches.Text = "Append search results"
        Me.CheckBox_Append_All_Search_Matches.UseVisualStyleBackColor = True
        '
        'CheckBox_OneRecordPerLine
        '
        Me.CheckBox_OneRecordPerLine.AutoSize = True
        Me.CheckBox_OneRecordPerLine.Location = New System.Drawing.Point(345, 126)
        Me.CheckBox_OneRecordPerLine.Name = "CheckBox_OneRecordPerLine"
        Me.CheckBox_OneRecordPerLine.Size = New System.Drawing.Size(107, 17)
        Me.CheckBox_OneRecordPerLine.TabIndex = 105
        Me.CheckBox_OneRecordPerLine.Text = "1 Record per line"
        Me.CheckBox_OneRecordPerLine.UseVisualStyleBackColor = True
        Me.CheckBox_OneRecordPerLine.Visible = False
        '
        'CheckBox_Exact_Match
        '
        Me.CheckBox_Exact_Match.AutoSize = True
        Me.CheckBox_Exact_Match.Location = New System.Drawing.Point(256, 127)
        Me.CheckBox_Exact_Match.Name = "CheckBox_Exact_Match"
        Me.CheckBox_Exact_Match.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox_Exact_Match.TabIndex = 96
        Me.CheckBox_Exact_Match.Text = "Exact match"
        Me.CheckBox_Exact_Match.UseVisualStyleBackColor = True
        '
        'CheckBox_ResultsOnSingleLine
        '
        Me.CheckBox_ResultsOnSingleLine.AutoSize = True
        Me.CheckBox_ResultsOnSingleLine.Location = New System.Drawing.Point(345, 111)
        Me.CheckBox_ResultsOnSingleLine.Name = "CheckBox_ResultsOnSingleLine"
        Me.CheckBox_ResultsOnSingleLine.Size = New System.Drawing.Size(125, 17)
        Me.CheckBox_ResultsOnSingleLine.TabIndex = 104
        Me.CheckBox_ResultsOnSingleLine.Text = "Results on single line"
        Me.CheckBox_ResultsOnSingleLine.UseVisualStyleBackColor = True
        '
        'CheckBox_SearchBackwards
        '
        Me.CheckBox_SearchBackwards.AutoSize = True
        Me.CheckBox_SearchBackwards.Location = New System.Drawing.Point(145, 127)
        Me.CheckBox_SearchBackwards.Name = "CheckBox_SearchBackwards"
        Me.CheckBox_SearchBackwards.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_SearchBackwards.TabIndex = 103
        Me.CheckBox_SearchBackwards.Text = "Search backwards"
        Me.CheckBox_SearchBackwards.UseVisualStyleBackColor = True
        '
        'Label_Matches_Count_Temp
        '
        Me.Label_Matches_Count_Temp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Matches_Count_Temp.AutoSize = True
        Me.Label_Matches_Count_Temp.Location = New System.Drawing.Point(440, 502)
        Me.Label_Matches_Count_Temp.Name = "Label_Matches_Count_Temp"
        Me.Label_Matches_Count_Temp.Size = New System.Drawing.Size(13, 13)
        Me.Label_Matches_Count_Temp.TabIndex = 100
        Me.Label_Matches_Count_Temp.Text = "0"
        Me.Label_Matches_Count_Temp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Matches_Count_Temp.Visible = False
        '
        'Label_File_Selected_Line_Number
        '
        Me.Label_File_Selected_Line_Number.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_File_Selected_Line_Number.AutoSize = True
        Me.Label_File_Selected_Line_Number.Location = New System.Drawing.Point(34, 477)
        Me.Label_File_Selected_Line_Number.Name = "Label_File_Selected_Line_Number"
        Me.Label_File_Selected_Line_Number.Size = New System.Drawing.Size(13, 13)
        Me.Label_File_Selected_Line_Number.TabIndex = 99
        Me.Label_File_Selected_Line_Number.Text = "0"
        Me.Label_File_Selected_Line_Number.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 477)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Line:"
        '
        'Button_GotoLineNumber
        '
        Me.Button_GotoLineNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_GotoLineNumber.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_GotoLineNumber.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleGreen
        Me.Button_GotoLineNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GotoLineNumber.Location = New System.Drawing.Point(330, 479)
        Me.Button_GotoLineNumber.Name = "Button_GotoLineNumber"
        Me.Button_GotoLineNumber.Size = New System.Drawing.Size(105, 20)
        Me.Button_GotoLineNumber.TabIndex = 95
        Me.Button_GotoLineNumber.Text = "&Goto line number"
        Me.Button_GotoLineNumber.UseVisualStyleBackColor = False
        '
        'NumericUpDown_GotoLineNumber
        '
        Me.NumericUpDown_GotoLineNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_GotoLineNumber.Location = New System.Drawing.Point(438, 479)
        Me.NumericUpDown_GotoLineNumber.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumericUpDown_GotoLineNumber.Name = "NumericUpDown_GotoLineNumber"
        Me.NumericUpDown_GotoLineNumber.Size = New System.Drawing.Size(105, 20)
        Me.NumericUpDown_GotoLineNumber.TabIndex = 94
        '
        'Button_FilePrevious
        '
        Me.Button_FilePrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FilePrevious.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_FilePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FilePrevious.Location = New System.Drawing.Point(549, 456)
        Me.Button_FilePrevious.Name = "Button_FilePrevious"
        Me.Button_FilePrevious.Size = New System.Drawing.Size(43, 20)
        Me.Button_FilePrevious.TabIndex = 92
        Me.Button_FilePrevious.Text = "-"
        Me.Button_FilePrevious.UseVisualStyleBackColor = False
        '
        'Button_FileNext
        '
        Me.Button_FileNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FileNext.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_FileNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FileNext.Location = New System.Drawing.Point(549, 477)
        Me.Button_FileNext.Name = "Button_FileNext"
        Me.Button_FileNext.Size = New System.Drawing.Size(43, 20)
        Me.Button_FileNext.TabIndex = 91
        Me.Button_FileNext.Text = "+"
        Me.Button_FileNext.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_FileNext.UseVisualStyleBackColor = False
        '
        'Button_Copy_Results_To_Clipboard
        '
        Me.Button_Copy_Results_To_Clipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Copy_Results_To_Clipboard.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Copy_Results_To_Clipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Copy_Results_To_Clipboard.Location = New System.Drawing.Point(688, 390)
        Me.Button_Copy_Results_To_Clipboard.Name = "Button_Copy_Results_To_Clipboard"
        Me.Button_Copy_Results_To_Clipboard.Size = New System.Drawing.Size(81, 25)
        Me.Button_Copy_Results_To_Clipboard.TabIndex = 56
        Me.Button_Copy_Results_To_Clipboard.Text = "&Clipboard"
        Me.Button_Copy_Results_To_Clipboard.UseVisualStyleBackColor = False
        '
        'Button_File_Sort_By_Date
        '
        Me.Button_File_Sort_By_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_File_Sort_By_Date.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_File_Sort_By_Date.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_File_Sort_By_Date.Location = New System.Drawing.Point(114, 457)
        Me.Button_File_Sort_By_Date.Name = "Button_File_Sort_By_Date"
        Me.Button_File_Sort_By_Date.Size = New System.Drawing.Size(105, 20)
        Me.Button_File_Sort_By_Date.TabIndex = 89
        Me.Button_File_Sort_By_Date.Text = "Sort by date"
        Me.Button_File_Sort_By_Date.UseVisualStyleBackColor = False
        Me.Button_File_Sort_By_Date.Visible = False
        '
        'Button_Clear_MatchList
        '
        Me.Button_Clear_MatchList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Clear_MatchList.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_MatchList.Location = New System.Drawing.Point(576, 149)
        Me.Button_Clear_MatchList.Name = "Button_Clear_MatchList"
        Me.Button_Clear_MatchList.Size = New System.Drawing.Size(18, 14)
        Me.Button_Clear_MatchList.TabIndex = 88
        Me.Button_Clear_MatchList.Text = "*"
        Me.Button_Clear_MatchList.UseVisualStyleBackColor = False
        '
        'CheckBox_MatchListLeftmost
        '
        Me.CheckBox_MatchListLeftmost.AutoSize = True
        Me.CheckBox_MatchListLeftmost.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_MatchListLeftmost.Location = New System.Drawing.Point(145, 148)
        Me.CheckBox_MatchListLeftmost.Name = "CheckBox_MatchListLeftmost"
        Me.CheckBox_MatchListLeftmost.Size = New System.Drawing.Size(61, 16)
        Me.CheckBox_MatchListLeftmost.TabIndex = 87
        Me.CheckBox_MatchListLeftmost.Text = "Leftmost"
        Me.CheckBox_MatchListLeftmost.UseVisualStyleBackColor = True
        '
        'Label_MatchList
        '
        Me.Label_MatchList.AutoSize = True
        Me.Label_MatchList.Location = New System.Drawing.Point(5, 149)
        Me.Label_MatchList.Name = "Label_MatchList"
        Me.Label_MatchList.Size = New System.Drawing.Size(132, 13)
        Me.Label_MatchList.TabIndex = 86
        Me.Label_MatchList.Text = "List lines matching (# Split)"
        '
        'Button_File_Sort_Results
        '
        Me.Button_File_Sort_Results.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_File_Sort_Results.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_File_Sort_Results.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_File_Sort_Results.Location = New System.Drawing.Point(330, 457)
        Me.Button_File_Sort_Results.Name = "Button_File_Sort_Results"
        Me.Button_File_Sort_Results.Size = New System.Drawing.Size(105, 20)
        Me.Button_File_Sort_Results.TabIndex = 83
        Me.Button_File_Sort_Results.Text = "Sort results A-&Z"
        Me.Button_File_Sort_Results.UseVisualStyleBackColor = False
        Me.Button_File_Sort_Results.Visible = False
        '
        'CheckBox_Index_Search
        '
        Me.CheckBox_Index_Search.AutoSize = True
        Me.CheckBox_Index_Search.Location = New System.Drawing.Point(222, 506)
        Me.CheckBox_Index_Search.Name = "CheckBox_Index_Search"
        Me.CheckBox_Index_Search.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox_Index_Search.TabIndex = 82
        Me.CheckBox_Index_Search.Text = "Index file search"
        Me.CheckBox_Index_Search.UseVisualStyleBackColor = True
        Me.CheckBox_Index_Search.Visible = False
        '
        'CheckBox_Use_Carat
        '
        Me.CheckBox_Use_Carat.AutoSize = True
        Me.CheckBox_Use_Carat.Location = New System.Drawing.Point(125, 506)
        Me.CheckBox_Use_Carat.Name = "CheckBox_Use_Carat"
        Me.CheckBox_Use_Carat.Size = New System.Drawing.Size(86, 17)
        Me.CheckBox_Use_Carat.TabIndex = 80
        Me.CheckBox_Use_Carat.Text = "^ File search"
        Me.CheckBox_Use_Carat.UseVisualStyleBackColor = True
        Me.CheckBox_Use_Carat.Visible = False
        '
        'CheckBox_CSV
        '
        Me.CheckBox_CSV.AutoSize = True
        Me.CheckBox_CSV.Location = New System.Drawing.Point(391, 40)
        Me.CheckBox_CSV.Name = "CheckBox_CSV"
        Me.CheckBox_CSV.Size = New System.Drawing.Size(47, 17)
        Me.CheckBox_CSV.TabIndex = 78
        Me.CheckBox_CSV.Text = "CSV"
        Me.CheckBox_CSV.UseVisualStyleBackColor = True
        Me.CheckBox_CSV.Visible = False
        '
        'Button_Search_Source_Clipboard
        '
        Me.Button_Search_Source_Clipboard.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Search_Source_Clipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Search_Source_Clipboard.Location = New System.Drawing.Point(6, 85)
        Me.Button_Search_Source_Clipboard.Name = "Button_Search_Source_Clipboard"
        Me.Button_Search_Source_Clipboard.Size = New System.Drawing.Size(97, 20)
        Me.Button_Search_Source_Clipboard.TabIndex = 71
        Me.Button_Search_Source_Clipboard.Text = "&Use clipboard"
        Me.Button_Search_Source_Clipboard.UseVisualStyleBackColor = False
        '
        'ComboBox_Additional_Phrase1
        '
        Me.ComboBox_Additional_Phrase1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Additional_Phrase1.FormattingEnabled = True
        Me.ComboBox_Additional_Phrase1.Location = New System.Drawing.Point(451, 90)
        Me.ComboBox_Additional_Phrase1.MaxDropDownItems = 20
        Me.ComboBox_Additional_Phrase1.Name = "ComboBox_Additional_Phrase1"
        Me.ComboBox_Additional_Phrase1.Size = New System.Drawing.Size(132, 21)
        Me.ComboBox_Additional_Phrase1.TabIndex = 67
        '
        'ComboBox_Additional_Phrase
        '
        Me.ComboBox_Additional_Phrase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Additional_Phrase.FormattingEnabled = True
        Me.ComboBox_Additional_Phrase.Location = New System.Drawing.Point(451, 68)
        Me.ComboBox_Additional_Phrase.MaxDropDownItems = 20
        Me.ComboBox_Additional_Phrase.Name = "ComboBox_Additional_Phrase"
        Me.ComboBox_Additional_Phrase.Size = New System.Drawing.Size(132, 21)
        Me.ComboBox_Additional_Phrase.TabIndex = 66
    End Sub

End Class
