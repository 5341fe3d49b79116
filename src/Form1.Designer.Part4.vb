Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'CheckBox_Remove_Duplicates
        '
        Me.CheckBox_Remove_Duplicates.UseVisualStyleBackColor = True
        '
        'Label_Column_To_Work_On
        '
        Me.Label_Column_To_Work_On.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Column_To_Work_On.AutoSize = True
        Me.Label_Column_To_Work_On.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Column_To_Work_On.Location = New System.Drawing.Point(5, 18)
        Me.Label_Column_To_Work_On.Name = "Label_Column_To_Work_On"
        Me.Label_Column_To_Work_On.Size = New System.Drawing.Size(112, 13)
        Me.Label_Column_To_Work_On.TabIndex = 21
        Me.Label_Column_To_Work_On.Text = "Column to work on"
        '
        'Button_Copy_Listbox_Grid_To_Clipboard
        '
        Me.Button_Copy_Listbox_Grid_To_Clipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Copy_Listbox_Grid_To_Clipboard.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Copy_Listbox_Grid_To_Clipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Copy_Listbox_Grid_To_Clipboard.Location = New System.Drawing.Point(434, 464)
        Me.Button_Copy_Listbox_Grid_To_Clipboard.Name = "Button_Copy_Listbox_Grid_To_Clipboard"
        Me.Button_Copy_Listbox_Grid_To_Clipboard.Size = New System.Drawing.Size(156, 20)
        Me.Button_Copy_Listbox_Grid_To_Clipboard.TabIndex = 57
        Me.Button_Copy_Listbox_Grid_To_Clipboard.Text = "&Copy 1000 lines to clipboard"
        Me.Button_Copy_Listbox_Grid_To_Clipboard.UseVisualStyleBackColor = False
        '
        'Button_Paste_Clip_Board_To_Listbox_Grid
        '
        Me.Button_Paste_Clip_Board_To_Listbox_Grid.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Paste_Clip_Board_To_Listbox_Grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Paste_Clip_Board_To_Listbox_Grid.Location = New System.Drawing.Point(256, 48)
        Me.Button_Paste_Clip_Board_To_Listbox_Grid.Name = "Button_Paste_Clip_Board_To_Listbox_Grid"
        Me.Button_Paste_Clip_Board_To_Listbox_Grid.Size = New System.Drawing.Size(106, 23)
        Me.Button_Paste_Clip_Board_To_Listbox_Grid.TabIndex = 53
        Me.Button_Paste_Clip_Board_To_Listbox_Grid.Text = "&Paste from clipboard"
        Me.Button_Paste_Clip_Board_To_Listbox_Grid.UseVisualStyleBackColor = False
        '
        'TextBox_Pasted_Data
        '
        Me.TextBox_Pasted_Data.Location = New System.Drawing.Point(326, 496)
        Me.TextBox_Pasted_Data.Name = "TextBox_Pasted_Data"
        Me.TextBox_Pasted_Data.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Pasted_Data.TabIndex = 52
        Me.TextBox_Pasted_Data.Visible = False
        '
        'Button_File
        '
        Me.Button_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_File.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_File.Location = New System.Drawing.Point(218, 464)
        Me.Button_File.Name = "Button_File"
        Me.Button_File.Size = New System.Drawing.Size(105, 20)
        Me.Button_File.TabIndex = 51
        Me.Button_File.Text = "S&earch within this list"
        Me.Button_File.UseVisualStyleBackColor = False
        '
        'Label_Header_Source_File
        '
        Me.Label_Header_Source_File.AutoSize = True
        Me.Label_Header_Source_File.Location = New System.Drawing.Point(6, 31)
        Me.Label_Header_Source_File.Name = "Label_Header_Source_File"
        Me.Label_Header_Source_File.Size = New System.Drawing.Size(93, 13)
        Me.Label_Header_Source_File.TabIndex = 48
        Me.Label_Header_Source_File.Text = "Header source file"
        '
        'Label_Header_Source_Line
        '
        Me.Label_Header_Source_Line.AutoSize = True
        Me.Label_Header_Source_Line.Location = New System.Drawing.Point(6, 51)
        Me.Label_Header_Source_Line.Name = "Label_Header_Source_Line"
        Me.Label_Header_Source_Line.Size = New System.Drawing.Size(96, 13)
        Me.Label_Header_Source_Line.TabIndex = 47
        Me.Label_Header_Source_Line.Text = "Header source line"
        '
        'NumericUpDown_Header_Line
        '
        Me.NumericUpDown_Header_Line.Location = New System.Drawing.Point(107, 48)
        Me.NumericUpDown_Header_Line.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_Header_Line.Name = "NumericUpDown_Header_Line"
        Me.NumericUpDown_Header_Line.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_Header_Line.TabIndex = 46
        Me.NumericUpDown_Header_Line.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Save
        '
        Me.Button_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Save.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Save.Location = New System.Drawing.Point(326, 464)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(105, 20)
        Me.Button_Save.TabIndex = 20
        Me.Button_Save.Text = "Sa&ve to file"
        Me.Button_Save.UseVisualStyleBackColor = False
        '
        'Label_File_Name
        '
        Me.Label_File_Name.AutoSize = True
        Me.Label_File_Name.Location = New System.Drawing.Point(6, 8)
        Me.Label_File_Name.Name = "Label_File_Name"
        Me.Label_File_Name.Size = New System.Drawing.Size(52, 13)
        Me.Label_File_Name.TabIndex = 17
        Me.Label_File_Name.Text = "File name"
        '
        'TextBox_Working
        '
        Me.TextBox_Working.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Working.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextBox_Working.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Working.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Working.ForeColor = System.Drawing.Color.Red
        Me.TextBox_Working.Location = New System.Drawing.Point(609, 484)
        Me.TextBox_Working.Name = "TextBox_Working"
        Me.TextBox_Working.Size = New System.Drawing.Size(150, 31)
        Me.TextBox_Working.TabIndex = 54
        Me.TextBox_Working.Text = "Working..."
        Me.TextBox_Working.Visible = False
        '
        'GroupBox_Display_Options
        '
        Me.GroupBox_Display_Options.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Display_Options.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox_Display_Options.Controls.Add(Me.CheckBox_Filter_Add_Column)
        Me.GroupBox_Display_Options.Controls.Add(Me.Button_Untick_All_DataGridView_Results)
        Me.GroupBox_Display_Options.Controls.Add(Me.Button_Refresh)
        Me.GroupBox_Display_Options.Controls.Add(Me.CheckBox_Blanks_NA)
        Me.GroupBox_Display_Options.Controls.Add(Me.Button_Tick_All_DataGridView_Results)
        Me.GroupBox_Display_Options.Controls.Add(Me.DataGridView_Results)
        Me.GroupBox_Display_Options.Location = New System.Drawing.Point(3, 153)
        Me.GroupBox_Display_Options.Name = "GroupBox_Display_Options"
        Me.GroupBox_Display_Options.Size = New System.Drawing.Size(585, 93)
        Me.GroupBox_Display_Options.TabIndex = 61
        Me.GroupBox_Display_Options.TabStop = False
        Me.GroupBox_Display_Options.Text = "Column display options"
        '
        'CheckBox_Filter_Add_Column
        '
        Me.CheckBox_Filter_Add_Column.AutoSize = True
        Me.CheckBox_Filter_Add_Column.Location = New System.Drawing.Point(171, 19)
        Me.CheckBox_Filter_Add_Column.Name = "CheckBox_Filter_Add_Column"
        Me.CheckBox_Filter_Add_Column.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox_Filter_Add_Column.TabIndex = 70
        Me.CheckBox_Filter_Add_Column.Text = "Add a column"
        Me.CheckBox_Filter_Add_Column.UseVisualStyleBackColor = True
        Me.CheckBox_Filter_Add_Column.Visible = False
        '
        'Button_Untick_All_DataGridView_Results
        '
        Me.Button_Untick_All_DataGridView_Results.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Untick_All_DataGridView_Results.Location = New System.Drawing.Point(5, 15)
        Me.Button_Untick_All_DataGridView_Results.Name = "Button_Untick_All_DataGridView_Results"
        Me.Button_Untick_All_DataGridView_Results.Size = New System.Drawing.Size(79, 20)
        Me.Button_Untick_All_DataGridView_Results.TabIndex = 49
        Me.Button_Untick_All_DataGridView_Results.Text = "&Untick all"
        Me.Button_Untick_All_DataGridView_Results.UseVisualStyleBackColor = True
        '
        'Button_Refresh
        '
        Me.Button_Refresh.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Refresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Refresh.Location = New System.Drawing.Point(474, 8)
        Me.Button_Refresh.Name = "Button_Refresh"
        Me.Button_Refresh.Size = New System.Drawing.Size(105, 25)
        Me.Button_Refresh.TabIndex = 56
        Me.Button_Refresh.Text = "&Refresh columns"
        Me.Button_Refresh.UseVisualStyleBackColor = False
        '
        'CheckBox_Blanks_NA
        '
        Me.CheckBox_Blanks_NA.AutoSize = True
        Me.CheckBox_Blanks_NA.Location = New System.Drawing.Point(261, 19)
        Me.CheckBox_Blanks_NA.Name = "CheckBox_Blanks_NA"
        Me.CheckBox_Blanks_NA.Size = New System.Drawing.Size(168, 17)
        Me.CheckBox_Blanks_NA.TabIndex = 55
        Me.CheckBox_Blanks_NA.Text = "Display blank columns as N/A"
        Me.CheckBox_Blanks_NA.UseVisualStyleBackColor = True
        '
        'Button_Tick_All_DataGridView_Results
        '
        Me.Button_Tick_All_DataGridView_Results.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Tick_All_DataGridView_Results.Location = New System.Drawing.Point(86, 16)
        Me.Button_Tick_All_DataGridView_Results.Name = "Button_Tick_All_DataGridView_Results"
        Me.Button_Tick_All_DataGridView_Results.Size = New System.Drawing.Size(79, 20)
        Me.Button_Tick_All_DataGridView_Results.TabIndex = 50
        Me.Button_Tick_All_DataGridView_Results.Text = "&Tick all"
        Me.Button_Tick_All_DataGridView_Results.UseVisualStyleBackColor = True
        '
        'DataGridView_Results
        '
        Me.DataGridView_Results.AllowUserToAddRows = False
        Me.DataGridView_Results.AllowUserToDeleteRows = False
        Me.DataGridView_Results.AllowUserToOrderColumns = True
        Me.DataGridView_Results.AllowUserToResizeColumns = False
        Me.DataGridView_Results.AllowUserToResizeRows = False
        Me.DataGridView_Results.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Results.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridView_Results.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Results.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Results.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Results.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Results.Location = New System.Drawing.Point(1, 37)
        Me.DataGridView_Results.Name = "DataGridView_Results"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Results.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_Results.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.DataGridView_Results.Size = New System.Drawing.Size(584, 46)
        Me.DataGridView_Results.TabIndex = 18
        '
        'GroupBox_Filter_Convert
        '
        Me.GroupBox_Filter_Convert.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox_Filter_Convert.Controls.Add(Me.NumericUpDown_Filter_MaximumDuplicates)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.Label8)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.Label9)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.TextBox_Filter_End_Label_Char)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.ComboBox_Filter_End_Of_Record)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.ComboBox_Filter_Start_Of_Record)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.Label6)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.Label7)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.Button_Filter_Convert_To_Columns)
        Me.GroupBox_Filter_Convert.Controls.Add(Me.GroupBox2)
        Me.GroupBox_Filter_Convert.Location = New System.Drawing.Point(10, 88)
        Me.GroupBox_Filter_Convert.Name = "GroupBox_Filter_Convert"
        Me.GroupBox_Filter_Convert.Size = New System.Drawing.Size(354, 67)
        Me.GroupBox_Filter_Convert.TabIndex = 82
        Me.GroupBox_Filter_Convert.TabStop = False
        Me.GroupBox_Filter_Convert.Text = "Convert flat/xml file to columns"
        '
        'NumericUpDown_Filter_MaximumDuplicates
        '
        Me.NumericUpDown_Filter_MaximumDuplicates.Location = New System.Drawing.Point(297, 15)
        Me.NumericUpDown_Filter_MaximumDuplicates.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown_Filter_MaximumDuplicates.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Filter_MaximumDuplicates.Name = "NumericUpDown_Filter_MaximumDuplicates"
        Me.NumericUpDown_Filter_MaximumDuplicates.Size = New System.Drawing.Size(51, 20)
        Me.NumericUpDown_Filter_MaximumDuplicates.TabIndex = 75
        Me.NumericUpDown_Filter_MaximumDuplicates.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Filter_MaximumDuplicates.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(160, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "End label character"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(160, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 13)
        Me.Label9.TabIndex = 76
        Me.Label9.Text = "Maximum duplicate columns"
        '
        'TextBox_Filter_End_Label_Char
        '
        Me.TextBox_Filter_End_Label_Char.Location = New System.Drawing.Point(262, 39)
        Me.TextBox_Filter_End_Label_Char.MaxLength = 1
        Me.TextBox_Filter_End_Label_Char.Name = "TextBox_Filter_End_Label_Char"
        Me.TextBox_Filter_End_Label_Char.Size = New System.Drawing.Size(19, 20)
        Me.TextBox_Filter_End_Label_Char.TabIndex = 74
        '
        'ComboBox_Filter_End_Of_Record
        '
        Me.ComboBox_Filter_End_Of_Record.FormattingEnabled = True
        Me.ComboBox_Filter_End_Of_Record.Location = New System.Drawing.Point(50, 40)
        Me.ComboBox_Filter_End_Of_Record.MaxDropDownItems = 20
        Me.ComboBox_Filter_End_Of_Record.Name = "ComboBox_Filter_End_Of_Record"
        Me.ComboBox_Filter_End_Of_Record.Size = New System.Drawing.Size(101, 21)
        Me.ComboBox_Filter_End_Of_Record.TabIndex = 73
        '
        'ComboBox_Filter_Start_Of_Record
        '
        Me.ComboBox_Filter_Start_Of_Record.FormattingEnabled = True
        Me.ComboBox_Filter_Start_Of_Record.Location = New System.Drawing.Point(50, 17)
        Me.ComboBox_Filter_Start_Of_Record.MaxDropDownItems = 20
        Me.ComboBox_Filter_Start_Of_Record.Name = "ComboBox_Filter_Start_Of_Record"
        Me.ComboBox_Filter_Start_Of_Record.Size = New System.Drawing.Size(101, 21)
        Me.ComboBox_Filter_Start_Of_Record.TabIndex = 72
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "Rec end"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "Rec start"
        '
        'Button_Filter_Convert_To_Columns
        '
        Me.Button_Filter_Convert_To_Columns.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Filter_Convert_To_Columns.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Filter_Convert_To_Columns.Location = New System.Drawing.Point(297, 36)
        Me.Button_Filter_Convert_To_Columns.Name = "Button_Filter_Convert_To_Columns"
        Me.Button_Filter_Convert_To_Columns.Size = New System.Drawing.Size(52, 25)
        Me.Button_Filter_Convert_To_Columns.TabIndex = 69
        Me.Button_Filter_Convert_To_Columns.Text = "Co&nvert"
        Me.Button_Filter_Convert_To_Columns.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox2.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(354, 64)
        Me.GroupBox2.TabIndex = 82
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Convert flat/xml file to columns"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(297, 16)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(51, 20)
        Me.NumericUpDown1.TabIndex = 75
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(160, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 13)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "End label character"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(160, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(139, 13)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "Maximum duplicate columns"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(262, 39)
        Me.TextBox1.MaxLength = 1
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(19, 20)
        Me.TextBox1.TabIndex = 74
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(50, 38)
        Me.ComboBox1.MaxDropDownItems = 20
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(101, 21)
        Me.ComboBox1.TabIndex = 73
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(50, 15)
        Me.ComboBox2.MaxDropDownItems = 20
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(101, 21)
        Me.ComboBox2.TabIndex = 72
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = "Rec end"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 70
        Me.Label13.Text = "Rec start"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightGreen
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(297, 37)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 25)
        Me.Button1.TabIndex = 69
        Me.Button1.Text = "Co&nvert"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage3.Controls.Add(Me.GroupBox_Split_A_File)
        Me.TabPage3.Controls.Add(Me.Button_Renaming_Copy_To_Clipboard)
        Me.TabPage3.Controls.Add(Me.GroupBox_Trim_File_Name)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.GroupBox_Rename)
        Me.TabPage3.Controls.Add(Me.ListBox_Rename_Files)
        Me.TabPage3.Controls.Add(Me.Label_Directory_Name)
        Me.TabPage3.Controls.Add(Me.TextBox_Directory_Name)
        Me.TabPage3.Controls.Add(Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names)
        Me.TabPage3.Controls.Add(Me.TextBox_Working_Renaming)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(777, 518)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "File renaming"
        '
        'GroupBox_Split_A_File
        '
        Me.GroupBox_Split_A_File.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox_Split_A_File.Controls.Add(Me.Panel2)
        Me.GroupBox_Split_A_File.Controls.Add(Me.Panel1)
        Me.GroupBox_Split_A_File.Controls.Add(Me.Label_Split_A_File_File_Stop_At)
        Me.GroupBox_Split_A_File.Controls.Add(Me.NumericUpDown_Split_A_File_File_Stop_At)
        Me.GroupBox_Split_A_File.Controls.Add(Me.Label_Split_A_File_File_Lines)
        Me.GroupBox_Split_A_File.Controls.Add(Me.NumericUpDown_Split_A_File_File_Lines)
        Me.GroupBox_Split_A_File.Controls.Add(Me.Label_Split_A_File_File_Name)
        Me.GroupBox_Split_A_File.Controls.Add(Me.TextBox_Split_A_File_Name)
        Me.GroupBox_Split_A_File.Location = New System.Drawing.Point(5, 217)
        Me.GroupBox_Split_A_File.Name = "GroupBox_Split_A_File"
        Me.GroupBox_Split_A_File.Size = New System.Drawing.Size(766, 136)
        Me.GroupBox_Split_A_File.TabIndex = 71
        Me.GroupBox_Split_A_File.TabStop = False
        Me.GroupBox_Split_A_File.Text = "Split a file into smaller files"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.NumericUpDown_Split_A_File_Record_Stop_At)
        Me.Panel2.Controls.Add(Me.Label_Split_A_File_Record_Stop_At)
        Me.Panel2.Controls.Add(Me.Label_Split_A_File_File_Record_End)
        Me.Panel2.Controls.Add(Me.ComboBox_Split_A_File_File_Record_End)
        Me.Panel2.Controls.Add(Me.CheckBox_Split_A_File_File_Record_End_Leftmost)
        Me.Panel2.Controls.Add(Me.Button_Split_A_File_File)
        Me.Panel2.Location = New System.Drawing.Point(10, 79)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(490, 52)
        Me.Panel2.TabIndex = 74
        '
        'NumericUpDown_Split_A_File_Record_Stop_At
        '
        Me.NumericUpDown_Split_A_File_Record_Stop_At.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Split_A_File_Record_Stop_At.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_Split_A_File_Record_Stop_At.Location = New System.Drawing.Point(369, 6)
        Me.NumericUpDown_Split_A_File_Record_Stop_At.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumericUpDown_Split_A_File_Record_Stop_At.Name = "NumericUpDown_Split_A_File_Record_Stop_At"
        Me.NumericUpDown_Split_A_File_Record_Stop_At.Size = New System.Drawing.Size(116, 20)
        Me.NumericUpDown_Split_A_File_Record_Stop_At.TabIndex = 80
        '
        'Label_Split_A_File_Record_Stop_At
        '
        Me.Label_Split_A_File_Record_Stop_At.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Split_A_File_Record_Stop_At.AutoSize = True
        Me.Label_Split_A_File_Record_Stop_At.Location = New System.Drawing.Point(257, 9)
        Me.Label_Split_A_File_Record_Stop_At.Name = "Label_Split_A_File_Record_Stop_At"
        Me.Label_Split_A_File_Record_Stop_At.Size = New System.Drawing.Size(112, 13)
        Me.Label_Split_A_File_Record_Stop_At.TabIndex = 81
        Me.Label_Split_A_File_Record_Stop_At.Text = "Stop at record number"
        '
        'Label_Split_A_File_File_Record_End
        '
        Me.Label_Split_A_File_File_Record_End.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Split_A_File_File_Record_End.AutoSize = True
        Me.Label_Split_A_File_File_Record_End.Location = New System.Drawing.Point(6, 7)
        Me.Label_Split_A_File_File_Record_End.Name = "Label_Split_A_File_File_Record_End"
        Me.Label_Split_A_File_File_Record_End.Size = New System.Drawing.Size(88, 13)
        Me.Label_Split_A_File_File_Record_End.TabIndex = 73
        Me.Label_Split_A_File_File_Record_End.Text = "Record end label"
        '
        'ComboBox_Split_A_File_File_Record_End
        '
        Me.ComboBox_Split_A_File_File_Record_End.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Split_A_File_File_Record_End.FormattingEnabled = True
        Me.ComboBox_Split_A_File_File_Record_End.Location = New System.Drawing.Point(95, 4)
        Me.ComboBox_Split_A_File_File_Record_End.MaxDropDownItems = 10
        Me.ComboBox_Split_A_File_File_Record_End.Name = "ComboBox_Split_A_File_File_Record_End"
        Me.ComboBox_Split_A_File_File_Record_End.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox_Split_A_File_File_Record_End.TabIndex = 74
        '
        'CheckBox_Split_A_File_File_Record_End_Leftmost
        '
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.AutoSize = True
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.Location = New System.Drawing.Point(95, 29)
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.Name = "CheckBox_Split_A_File_File_Record_End_Leftmost"
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.Size = New System.Drawing.Size(137, 16)
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.TabIndex = 77
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.Text = "Record end label is leftmost"
        Me.CheckBox_Split_A_File_File_Record_End_Leftmost.UseVisualStyleBackColor = True
        '
        'Button_Split_A_File_File
        '
        Me.Button_Split_A_File_File.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Split_A_File_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Split_A_File_File.Location = New System.Drawing.Point(388, 29)
        Me.Button_Split_A_File_File.Name = "Button_Split_A_File_File"
        Me.Button_Split_A_File_File.Size = New System.Drawing.Size(97, 20)
        Me.Button_Split_A_File_File.TabIndex = 67
        Me.Button_Split_A_File_File.Text = "Split file"
        Me.Button_Split_A_File_File.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CheckBox_Split_A_File_Index_Instead)
        Me.Panel1.Controls.Add(Me.Labelx_Split_A_File_End_Character)
        Me.Panel1.Controls.Add(Me.TextBox_Split_A_File_End_Character)
        Me.Panel1.Controls.Add(Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name)
        Me.Panel1.Controls.Add(Me.ComboBox_Split_A_File_Record_Label)
        Me.Panel1.Controls.Add(Me.Label_Split_A_File_Record_Label)
        Me.Panel1.Controls.Add(Me.NumericUpDown_Split_A_File_Character_Count)
        Me.Panel1.Controls.Add(Me.Label_Split_A_File_Character_Count)
        Me.Panel1.Location = New System.Drawing.Point(506, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(254, 117)
        Me.Panel1.TabIndex = 74
        '
        'CheckBox_Split_A_File_Index_Instead
        '
        Me.CheckBox_Split_A_File_Index_Instead.AutoSize = True
        Me.CheckBox_Split_A_File_Index_Instead.Location = New System.Drawing.Point(5, 19)
        Me.CheckBox_Split_A_File_Index_Instead.Name = "CheckBox_Split_A_File_Index_Instead"
        Me.CheckBox_Split_A_File_Index_Instead.Size = New System.Drawing.Size(230, 17)
        Me.CheckBox_Split_A_File_Index_Instead.TabIndex = 89
        Me.CheckBox_Split_A_File_Index_Instead.Text = "Create an index file (for non sequential files)"
        Me.CheckBox_Split_A_File_Index_Instead.UseVisualStyleBackColor = True
        '
        'Labelx_Split_A_File_End_Character
        '
        Me.Labelx_Split_A_File_End_Character.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Labelx_Split_A_File_End_Character.AutoSize = True
        Me.Labelx_Split_A_File_End_Character.Location = New System.Drawing.Point(5, 95)
        Me.Labelx_Split_A_File_End_Character.Name = "Labelx_Split_A_File_End_Character"
        Me.Labelx_Split_A_File_End_Character.Size = New System.Drawing.Size(165, 13)
        Me.Labelx_Split_A_File_End_Character.TabIndex = 88
        Me.Labelx_Split_A_File_End_Character.Text = "or identifying label end characters"
        Me.Labelx_Split_A_File_End_Character.Visible = False
        '
        'TextBox_Split_A_File_End_Character
        '
        Me.TextBox_Split_A_File_End_Character.AllowDrop = True
        Me.TextBox_Split_A_File_End_Character.Location = New System.Drawing.Point(178, 92)
        Me.TextBox_Split_A_File_End_Character.Name = "TextBox_Split_A_File_End_Character"
        Me.TextBox_Split_A_File_End_Character.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_Split_A_File_End_Character.TabIndex = 87
        Me.TextBox_Split_A_File_End_Character.Visible = False
        '
        'CheckBox_Split_A_File_Use_Record_Start_In_File_Name
        '
        Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name.AutoSize = True
        Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Location = New System.Drawing.Point(5, 3)
        Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Name = "CheckBox_Split_A_File_Use_Record_Start_In_File_Name"
        Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Size = New System.Drawing.Size(201, 17)
        Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name.TabIndex = 82
        Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Text = "Each record is unique and sequential"
        Me.CheckBox_Split_A_File_Use_Record_Start_In_File_Name.UseVisualStyleBackColor = True
        '
        'ComboBox_Split_A_File_Record_Label
        '
        Me.ComboBox_Split_A_File_Record_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Split_A_File_Record_Label.FormattingEnabled = True
        Me.ComboBox_Split_A_File_Record_Label.Location = New System.Drawing.Point(4, 49)
        Me.ComboBox_Split_A_File_Record_Label.MaxDropDownItems = 20
        Me.ComboBox_Split_A_File_Record_Label.Name = "ComboBox_Split_A_File_Record_Label"
        Me.ComboBox_Split_A_File_Record_Label.Size = New System.Drawing.Size(241, 21)
        Me.ComboBox_Split_A_File_Record_Label.TabIndex = 83
        Me.ComboBox_Split_A_File_Record_Label.Visible = False
        '
        'Label_Split_A_File_Record_Label
        '
        Me.Label_Split_A_File_Record_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Split_A_File_Record_Label.AutoSize = True
        Me.Label_Split_A_File_Record_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Split_A_File_Record_Label.Location = New System.Drawing.Point(5, 36)
        Me.Label_Split_A_File_Record_Label.Name = "Label_Split_A_File_Record_Label"
        Me.Label_Split_A_File_Record_Label.Size = New System.Drawing.Size(194, 12)
        Me.Label_Split_A_File_Record_Label.TabIndex = 84
        Me.Label_Split_A_File_Record_Label.Text = "Record identifying label (this is case sensitive)"
        Me.Label_Split_A_File_Record_Label.Visible = False
        '
        'NumericUpDown_Split_A_File_Character_Count
        '
        Me.NumericUpDown_Split_A_File_Character_Count.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Split_A_File_Character_Count.Location = New System.Drawing.Point(178, 71)
        Me.NumericUpDown_Split_A_File_Character_Count.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDown_Split_A_File_Character_Count.Name = "NumericUpDown_Split_A_File_Character_Count"
        Me.NumericUpDown_Split_A_File_Character_Count.Size = New System.Drawing.Size(67, 20)
        Me.NumericUpDown_Split_A_File_Character_Count.TabIndex = 85
        Me.NumericUpDown_Split_A_File_Character_Count.Visible = False
        '
        'Label_Split_A_File_Character_Count
        '
        Me.Label_Split_A_File_Character_Count.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Split_A_File_Character_Count.AutoSize = True
        Me.Label_Split_A_File_Character_Count.Location = New System.Drawing.Point(4, 74)
        Me.Label_Split_A_File_Character_Count.Name = "Label_Split_A_File_Character_Count"
        Me.Label_Split_A_File_Character_Count.Size = New System.Drawing.Size(158, 13)
        Me.Label_Split_A_File_Character_Count.TabIndex = 86
        Me.Label_Split_A_File_Character_Count.Text = "Identifying label character count"
        Me.Label_Split_A_File_Character_Count.Visible = False
        '
        'Label_Split_A_File_File_Stop_At
        '
        Me.Label_Split_A_File_File_Stop_At.AutoSize = True
        Me.Label_Split_A_File_File_Stop_At.Location = New System.Drawing.Point(267, 49)
        Me.Label_Split_A_File_File_Stop_At.Name = "Label_Split_A_File_File_Stop_At"
        Me.Label_Split_A_File_File_Stop_At.Size = New System.Drawing.Size(95, 13)
        Me.Label_Split_A_File_File_Stop_At.TabIndex = 79
        Me.Label_Split_A_File_File_Stop_At.Text = "Stop at file number"
        '
        'NumericUpDown_Split_A_File_File_Stop_At
        '
        Me.NumericUpDown_Split_A_File_File_Stop_At.Location = New System.Drawing.Point(367, 45)
        Me.NumericUpDown_Split_A_File_File_Stop_At.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown_Split_A_File_File_Stop_At.Name = "NumericUpDown_Split_A_File_File_Stop_At"
        Me.NumericUpDown_Split_A_File_File_Stop_At.Size = New System.Drawing.Size(78, 20)
        Me.NumericUpDown_Split_A_File_File_Stop_At.TabIndex = 78
        Me.NumericUpDown_Split_A_File_File_Stop_At.Value = New Decimal(New Integer() {99999, 0, 0, 0})
        '
        'Label_Split_A_File_File_Lines
        '
        Me.Label_Split_A_File_File_Lines.AutoSize = True
        Me.Label_Split_A_File_File_Lines.Location = New System.Drawing.Point(8, 49)
        Me.Label_Split_A_File_File_Lines.Name = "Label_Split_A_File_File_Lines"
        Me.Label_Split_A_File_File_Lines.Size = New System.Drawing.Size(148, 13)
        Me.Label_Split_A_File_File_Lines.TabIndex = 72
        Me.Label_Split_A_File_File_Lines.Text = "How many lines per output file"
        '
        'NumericUpDown_Split_A_File_File_Lines
        '
        Me.NumericUpDown_Split_A_File_File_Lines.Increment = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_Split_A_File_File_Lines.Location = New System.Drawing.Point(159, 45)
        Me.NumericUpDown_Split_A_File_File_Lines.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumericUpDown_Split_A_File_File_Lines.Name = "NumericUpDown_Split_A_File_File_Lines"
        Me.NumericUpDown_Split_A_File_File_Lines.Size = New System.Drawing.Size(103, 20)
        Me.NumericUpDown_Split_A_File_File_Lines.TabIndex = 71
        Me.NumericUpDown_Split_A_File_File_Lines.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'Label_Split_A_File_File_Name
        '
        Me.Label_Split_A_File_File_Name.AutoSize = True
        Me.Label_Split_A_File_File_Name.Location = New System.Drawing.Point(9, 23)
        Me.Label_Split_A_File_File_Name.Name = "Label_Split_A_File_File_Name"
        Me.Label_Split_A_File_File_Name.Size = New System.Drawing.Size(52, 13)
        Me.Label_Split_A_File_File_Name.TabIndex = 70
        Me.Label_Split_A_File_File_Name.Text = "File name"
        '
        'TextBox_Split_A_File_Name
        '
        Me.TextBox_Split_A_File_Name.AllowDrop = True
        Me.TextBox_Split_A_File_Name.Location = New System.Drawing.Point(68, 20)
        Me.TextBox_Split_A_File_Name.Name = "TextBox_Split_A_File_Name"
        Me.TextBox_Split_A_File_Name.Size = New System.Drawing.Size(432, 20)
        Me.TextBox_Split_A_File_Name.TabIndex = 69
        '
        'Button_Renaming_Copy_To_Clipboard
        '
        Me.Button_Renaming_Copy_To_Clipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Renaming_Copy_To_Clipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Renaming_Copy_To_Clipboard.Location = New System.Drawing.Point(8, 493)
        Me.Button_Renaming_Copy_To_Clipboard.Name = "Button_Renaming_Copy_To_Clipboard"
        Me.Button_Renaming_Copy_To_Clipboard.Size = New System.Drawing.Size(105, 20)
        Me.Button_Renaming_Copy_To_Clipboard.TabIndex = 73
        Me.Button_Renaming_Copy_To_Clipboard.Text = "Copy list to clipboard"
        Me.Button_Renaming_Copy_To_Clipboard.UseVisualStyleBackColor = True
        '
        'GroupBox_Trim_File_Name
        '
        Me.GroupBox_Trim_File_Name.Controls.Add(Me.Label_Trim_File_Suffix)
        Me.GroupBox_Trim_File_Name.Controls.Add(Me.TextBox_Trim_File_Suffix_Types)
        Me.GroupBox_Trim_File_Name.Controls.Add(Me.Label_Trim_LR)
        Me.GroupBox_Trim_File_Name.Controls.Add(Me.ComboBox_Trim_File_Name)
        Me.GroupBox_Trim_File_Name.Controls.Add(Me.NumericUpDown_Trim_File_Name_Length)
        Me.GroupBox_Trim_File_Name.Controls.Add(Me.Button_Trim_File_Name)
        Me.GroupBox_Trim_File_Name.Controls.Add(Me.Button_Preview_Trim_File_Name)
        Me.GroupBox_Trim_File_Name.Location = New System.Drawing.Point(511, 138)
        Me.GroupBox_Trim_File_Name.Name = "GroupBox_Trim_File_Name"
        Me.GroupBox_Trim_File_Name.Size = New System.Drawing.Size(257, 75)
        Me.GroupBox_Trim_File_Name.TabIndex = 71
        Me.GroupBox_Trim_File_Name.TabStop = False
        Me.GroupBox_Trim_File_Name.Text = "Trim file name"
        '
        'Label_Trim_File_Suffix
        '
        Me.Label_Trim_File_Suffix.AutoSize = True
        Me.Label_Trim_File_Suffix.Location = New System.Drawing.Point(7, 16)
        Me.Label_Trim_File_Suffix.Name = "Label_Trim_File_Suffix"
        Me.Label_Trim_File_Suffix.Size = New System.Drawing.Size(50, 13)
        Me.Label_Trim_File_Suffix.TabIndex = 75
        Me.Label_Trim_File_Suffix.Text = "File suffix"
        '
        'TextBox_Trim_File_Suffix_Types
        '
        Me.TextBox_Trim_File_Suffix_Types.AllowDrop = True
        Me.TextBox_Trim_File_Suffix_Types.Location = New System.Drawing.Point(62, 12)
        Me.TextBox_Trim_File_Suffix_Types.Name = "TextBox_Trim_File_Suffix_Types"
        Me.TextBox_Trim_File_Suffix_Types.Size = New System.Drawing.Size(40, 20)
        Me.TextBox_Trim_File_Suffix_Types.TabIndex = 74
        Me.TextBox_Trim_File_Suffix_Types.Text = "*.*"
        '
        'Label_Trim_LR
        '
        Me.Label_Trim_LR.AutoSize = True
        Me.Label_Trim_LR.Location = New System.Drawing.Point(28, 37)
        Me.Label_Trim_LR.Name = "Label_Trim_LR"
        Me.Label_Trim_LR.Size = New System.Drawing.Size(27, 13)
        Me.Label_Trim_LR.TabIndex = 73
        Me.Label_Trim_LR.Text = "Trim"
        '
        'ComboBox_Trim_File_Name
        '
        Me.ComboBox_Trim_File_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Trim_File_Name.FormattingEnabled = True
        Me.ComboBox_Trim_File_Name.Items.AddRange(New Object() {"Left", "Right", "Keep L", "Keep R"})
        Me.ComboBox_Trim_File_Name.Location = New System.Drawing.Point(60, 32)
        Me.ComboBox_Trim_File_Name.Name = "ComboBox_Trim_File_Name"
        Me.ComboBox_Trim_File_Name.Size = New System.Drawing.Size(66, 21)
        Me.ComboBox_Trim_File_Name.TabIndex = 72
        '
        'NumericUpDown_Trim_File_Name_Length
        '
        Me.NumericUpDown_Trim_File_Name_Length.Location = New System.Drawing.Point(61, 53)
        Me.NumericUpDown_Trim_File_Name_Length.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown_Trim_File_Name_Length.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Trim_File_Name_Length.Name = "NumericUpDown_Trim_File_Name_Length"
        Me.NumericUpDown_Trim_File_Name_Length.Size = New System.Drawing.Size(66, 20)
        Me.NumericUpDown_Trim_File_Name_Length.TabIndex = 71
        Me.NumericUpDown_Trim_File_Name_Length.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'Button_Trim_File_Name
        '
        Me.Button_Trim_File_Name.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Trim_File_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Trim_File_Name.Location = New System.Drawing.Point(152, 41)
        Me.Button_Trim_File_Name.Name = "Button_Trim_File_Name"
        Me.Button_Trim_File_Name.Size = New System.Drawing.Size(75, 20)
        Me.Button_Trim_File_Name.TabIndex = 67
        Me.Button_Trim_File_Name.Text = "Rename files"
        Me.Button_Trim_File_Name.UseVisualStyleBackColor = False
        Me.Button_Trim_File_Name.Visible = False
        '
        'Button_Preview_Trim_File_Name
        '
        Me.Button_Preview_Trim_File_Name.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Preview_Trim_File_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Preview_Trim_File_Name.Location = New System.Drawing.Point(152, 17)
        Me.Button_Preview_Trim_File_Name.Name = "Button_Preview_Trim_File_Name"
        Me.Button_Preview_Trim_File_Name.Size = New System.Drawing.Size(75, 20)
        Me.Button_Preview_Trim_File_Name.TabIndex = 68
        Me.Button_Preview_Trim_File_Name.Text = "Preview"
        Me.Button_Preview_Trim_File_Name.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_Rename_To_Files_Suffix_Types)
        Me.GroupBox1.Controls.Add(Me.TextBox_Rename_To_File_Suffix_Types)
        Me.GroupBox1.Controls.Add(Me.Label_Rename_From_File_Suffix_Types)
        Me.GroupBox1.Controls.Add(Me.TextBox_Rename_From_File_Suffix_Types)
        Me.GroupBox1.Controls.Add(Me.Button_Change_File_Suffix_Types)
        Me.GroupBox1.Controls.Add(Me.Button_Preview_Change_File_Suffix_Types)
        Me.GroupBox1.Location = New System.Drawing.Point(244, 134)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(261, 79)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rename all file suffix"
        '
        'Label_Rename_To_Files_Suffix_Types
        '
        Me.Label_Rename_To_Files_Suffix_Types.AutoSize = True
        Me.Label_Rename_To_Files_Suffix_Types.Location = New System.Drawing.Point(47, 49)
        Me.Label_Rename_To_Files_Suffix_Types.Name = "Label_Rename_To_Files_Suffix_Types"
        Me.Label_Rename_To_Files_Suffix_Types.Size = New System.Drawing.Size(63, 13)
        Me.Label_Rename_To_Files_Suffix_Types.TabIndex = 72
        Me.Label_Rename_To_Files_Suffix_Types.Text = "To file suffix"
        '
        'TextBox_Rename_To_File_Suffix_Types
        '
        Me.TextBox_Rename_To_File_Suffix_Types.AllowDrop = True
        Me.TextBox_Rename_To_File_Suffix_Types.Location = New System.Drawing.Point(115, 45)
        Me.TextBox_Rename_To_File_Suffix_Types.Name = "TextBox_Rename_To_File_Suffix_Types"
        Me.TextBox_Rename_To_File_Suffix_Types.Size = New System.Drawing.Size(32, 20)
        Me.TextBox_Rename_To_File_Suffix_Types.TabIndex = 71
        '
        'Label_Rename_From_File_Suffix_Types
        '
        Me.Label_Rename_From_File_Suffix_Types.AutoSize = True
        Me.Label_Rename_From_File_Suffix_Types.Location = New System.Drawing.Point(10, 23)
        Me.Label_Rename_From_File_Suffix_Types.Name = "Label_Rename_From_File_Suffix_Types"
        Me.Label_Rename_From_File_Suffix_Types.Size = New System.Drawing.Size(101, 13)
        Me.Label_Rename_From_File_Suffix_Types.TabIndex = 70
        Me.Label_Rename_From_File_Suffix_Types.Text = "From file suffix types"
        '
        'TextBox_Rename_From_File_Suffix_Types
        '
        Me.TextBox_Rename_From_File_Suffix_Types.AllowDrop = True
        Me.TextBox_Rename_From_File_Suffix_Types.Location = New System.Drawing.Point(115, 20)
        Me.TextBox_Rename_From_File_Suffix_Types.Name = "TextBox_Rename_From_File_Suffix_Types"
        Me.TextBox_Rename_From_File_Suffix_Types.Size = New System.Drawing.Size(32, 20)
        Me.TextBox_Rename_From_File_Suffix_Types.TabIndex = 69
        Me.TextBox_Rename_From_File_Suffix_Types.Text = "*.*"
        '
        'Button_Change_File_Suffix_Types
        '
        Me.Button_Change_File_Suffix_Types.BackColor = System.Drawing.Color.Gainsboro
    End Sub
End Class
