Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Button_Change_File_Suffix_Types
        '
        Me.Button_Change_File_Suffix_Types.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Change_File_Suffix_Types.Location = New System.Drawing.Point(153, 45)
        Me.Button_Change_File_Suffix_Types.Name = "Button_Change_File_Suffix_Types"
        Me.Button_Change_File_Suffix_Types.Size = New System.Drawing.Size(75, 20)
        Me.Button_Change_File_Suffix_Types.TabIndex = 67
        Me.Button_Change_File_Suffix_Types.Text = "Rename files"
        Me.Button_Change_File_Suffix_Types.UseVisualStyleBackColor = False
        Me.Button_Change_File_Suffix_Types.Visible = False
        '
        'Button_Preview_Change_File_Suffix_Types
        '
        Me.Button_Preview_Change_File_Suffix_Types.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Preview_Change_File_Suffix_Types.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Preview_Change_File_Suffix_Types.Location = New System.Drawing.Point(153, 21)
        Me.Button_Preview_Change_File_Suffix_Types.Name = "Button_Preview_Change_File_Suffix_Types"
        Me.Button_Preview_Change_File_Suffix_Types.Size = New System.Drawing.Size(75, 20)
        Me.Button_Preview_Change_File_Suffix_Types.TabIndex = 68
        Me.Button_Preview_Change_File_Suffix_Types.Text = "Preview"
        Me.Button_Preview_Change_File_Suffix_Types.UseVisualStyleBackColor = False
        '
        'GroupBox_Rename
        '
        Me.GroupBox_Rename.Controls.Add(Me.Button_Use_Last_Filtered_File)
        Me.GroupBox_Rename.Controls.Add(Me.Button_Rename_Files)
        Me.GroupBox_Rename.Controls.Add(Me.Label_File_To_Use_For_Renaming)
        Me.GroupBox_Rename.Controls.Add(Me.TextBox_Rename_File_To_Use)
        Me.GroupBox_Rename.Controls.Add(Me.NumericUpDown_From_File_Name_Col)
        Me.GroupBox_Rename.Controls.Add(Me.Button_Preview_Rename)
        Me.GroupBox_Rename.Controls.Add(Me.Label_To_File_Name_Suffix)
        Me.GroupBox_Rename.Controls.Add(Me.NumericUpDown_From_File_Name_Suffix_Col)
        Me.GroupBox_Rename.Controls.Add(Me.Label_To_File_Name_Prefix)
        Me.GroupBox_Rename.Controls.Add(Me.NumericUpDown_To_File_Name_Col)
        Me.GroupBox_Rename.Controls.Add(Me.Label3_From_File_Name_Suffix)
        Me.GroupBox_Rename.Controls.Add(Me.NumericUpDown_To_File_Name_Suffix_Col)
        Me.GroupBox_Rename.Controls.Add(Me.Label_From_File_Name_Prefix)
        Me.GroupBox_Rename.Controls.Add(Me.TextBox_Rename_Split_Char)
        Me.GroupBox_Rename.Controls.Add(Me.Label_Rename_Split_Char)
        Me.GroupBox_Rename.Location = New System.Drawing.Point(5, 29)
        Me.GroupBox_Rename.Name = "GroupBox_Rename"
        Me.GroupBox_Rename.Size = New System.Drawing.Size(763, 104)
        Me.GroupBox_Rename.TabIndex = 66
        Me.GroupBox_Rename.TabStop = False
        Me.GroupBox_Rename.Text = "Rename by list"
        '
        'Button_Use_Last_Filtered_File
        '
        Me.Button_Use_Last_Filtered_File.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Use_Last_Filtered_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Use_Last_Filtered_File.Location = New System.Drawing.Point(655, 22)
        Me.Button_Use_Last_Filtered_File.Name = "Button_Use_Last_Filtered_File"
        Me.Button_Use_Last_Filtered_File.Size = New System.Drawing.Size(105, 20)
        Me.Button_Use_Last_Filtered_File.TabIndex = 66
        Me.Button_Use_Last_Filtered_File.Text = "Use last filtered file"
        Me.Button_Use_Last_Filtered_File.UseVisualStyleBackColor = False
        '
        'Button_Rename_Files
        '
        Me.Button_Rename_Files.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Rename_Files.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Rename_Files.Location = New System.Drawing.Point(655, 74)
        Me.Button_Rename_Files.Name = "Button_Rename_Files"
        Me.Button_Rename_Files.Size = New System.Drawing.Size(105, 20)
        Me.Button_Rename_Files.TabIndex = 65
        Me.Button_Rename_Files.Text = "Rename files"
        Me.Button_Rename_Files.UseVisualStyleBackColor = False
        Me.Button_Rename_Files.Visible = False
        '
        'Label_File_To_Use_For_Renaming
        '
        Me.Label_File_To_Use_For_Renaming.AutoSize = True
        Me.Label_File_To_Use_For_Renaming.Location = New System.Drawing.Point(11, 25)
        Me.Label_File_To_Use_For_Renaming.Name = "Label_File_To_Use_For_Renaming"
        Me.Label_File_To_Use_For_Renaming.Size = New System.Drawing.Size(116, 13)
        Me.Label_File_To_Use_For_Renaming.TabIndex = 21
        Me.Label_File_To_Use_For_Renaming.Text = "File to use for renaming"
        '
        'TextBox_Rename_File_To_Use
        '
        Me.TextBox_Rename_File_To_Use.AllowDrop = True
        Me.TextBox_Rename_File_To_Use.Location = New System.Drawing.Point(133, 22)
        Me.TextBox_Rename_File_To_Use.Name = "TextBox_Rename_File_To_Use"
        Me.TextBox_Rename_File_To_Use.Size = New System.Drawing.Size(518, 20)
        Me.TextBox_Rename_File_To_Use.TabIndex = 20
        '
        'NumericUpDown_From_File_Name_Col
        '
        Me.NumericUpDown_From_File_Name_Col.Location = New System.Drawing.Point(384, 47)
        Me.NumericUpDown_From_File_Name_Col.Name = "NumericUpDown_From_File_Name_Col"
        Me.NumericUpDown_From_File_Name_Col.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown_From_File_Name_Col.TabIndex = 54
        '
        'Button_Preview_Rename
        '
        Me.Button_Preview_Rename.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Preview_Rename.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Preview_Rename.Location = New System.Drawing.Point(655, 50)
        Me.Button_Preview_Rename.Name = "Button_Preview_Rename"
        Me.Button_Preview_Rename.Size = New System.Drawing.Size(105, 20)
        Me.Button_Preview_Rename.TabIndex = 53
        Me.Button_Preview_Rename.Text = "Preview"
        Me.Button_Preview_Rename.UseVisualStyleBackColor = False
        '
        'Label_To_File_Name_Suffix
        '
        Me.Label_To_File_Name_Suffix.AutoSize = True
        Me.Label_To_File_Name_Suffix.Location = New System.Drawing.Point(456, 75)
        Me.Label_To_File_Name_Suffix.Name = "Label_To_File_Name_Suffix"
        Me.Label_To_File_Name_Suffix.Size = New System.Drawing.Size(129, 13)
        Me.Label_To_File_Name_Suffix.TabIndex = 63
        Me.Label_To_File_Name_Suffix.Text = "To file name suffix column"
        '
        'NumericUpDown_From_File_Name_Suffix_Col
        '
        Me.NumericUpDown_From_File_Name_Suffix_Col.Location = New System.Drawing.Point(601, 49)
        Me.NumericUpDown_From_File_Name_Suffix_Col.Name = "NumericUpDown_From_File_Name_Suffix_Col"
        Me.NumericUpDown_From_File_Name_Suffix_Col.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown_From_File_Name_Suffix_Col.TabIndex = 55
        Me.NumericUpDown_From_File_Name_Suffix_Col.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_To_File_Name_Prefix
        '
        Me.Label_To_File_Name_Prefix.AutoSize = True
        Me.Label_To_File_Name_Prefix.Location = New System.Drawing.Point(262, 73)
        Me.Label_To_File_Name_Prefix.Name = "Label_To_File_Name_Prefix"
        Me.Label_To_File_Name_Prefix.Size = New System.Drawing.Size(102, 13)
        Me.Label_To_File_Name_Prefix.TabIndex = 62
        Me.Label_To_File_Name_Prefix.Text = "To file name column"
        '
        'NumericUpDown_To_File_Name_Col
        '
        Me.NumericUpDown_To_File_Name_Col.Location = New System.Drawing.Point(384, 73)
        Me.NumericUpDown_To_File_Name_Col.Name = "NumericUpDown_To_File_Name_Col"
        Me.NumericUpDown_To_File_Name_Col.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown_To_File_Name_Col.TabIndex = 56
        Me.NumericUpDown_To_File_Name_Col.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3_From_File_Name_Suffix
        '
        Me.Label3_From_File_Name_Suffix.AutoSize = True
        Me.Label3_From_File_Name_Suffix.Location = New System.Drawing.Point(456, 51)
        Me.Label3_From_File_Name_Suffix.Name = "Label3_From_File_Name_Suffix"
        Me.Label3_From_File_Name_Suffix.Size = New System.Drawing.Size(139, 13)
        Me.Label3_From_File_Name_Suffix.TabIndex = 61
        Me.Label3_From_File_Name_Suffix.Text = "From file name suffix column"
        '
        'NumericUpDown_To_File_Name_Suffix_Col
        '
        Me.NumericUpDown_To_File_Name_Suffix_Col.Location = New System.Drawing.Point(601, 73)
        Me.NumericUpDown_To_File_Name_Suffix_Col.Name = "NumericUpDown_To_File_Name_Suffix_Col"
        Me.NumericUpDown_To_File_Name_Suffix_Col.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown_To_File_Name_Suffix_Col.TabIndex = 57
        Me.NumericUpDown_To_File_Name_Suffix_Col.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_From_File_Name_Prefix
        '
        Me.Label_From_File_Name_Prefix.AutoSize = True
        Me.Label_From_File_Name_Prefix.Location = New System.Drawing.Point(262, 49)
        Me.Label_From_File_Name_Prefix.Name = "Label_From_File_Name_Prefix"
        Me.Label_From_File_Name_Prefix.Size = New System.Drawing.Size(112, 13)
        Me.Label_From_File_Name_Prefix.TabIndex = 60
        Me.Label_From_File_Name_Prefix.Text = "From file name column"
        '
        'TextBox_Rename_Split_Char
        '
        Me.TextBox_Rename_Split_Char.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Rename_Split_Char.Location = New System.Drawing.Point(214, 46)
        Me.TextBox_Rename_Split_Char.MaxLength = 1
        Me.TextBox_Rename_Split_Char.Name = "TextBox_Rename_Split_Char"
        Me.TextBox_Rename_Split_Char.Size = New System.Drawing.Size(19, 20)
        Me.TextBox_Rename_Split_Char.TabIndex = 58
        Me.TextBox_Rename_Split_Char.Text = ","
        Me.TextBox_Rename_Split_Char.WordWrap = False
        '
        'Label_Rename_Split_Char
        '
        Me.Label_Rename_Split_Char.AutoSize = True
        Me.Label_Rename_Split_Char.Location = New System.Drawing.Point(130, 49)
        Me.Label_Rename_Split_Char.Name = "Label_Rename_Split_Char"
        Me.Label_Rename_Split_Char.Size = New System.Drawing.Size(78, 13)
        Me.Label_Rename_Split_Char.TabIndex = 59
        Me.Label_Rename_Split_Char.Text = "Split character:"
        '
        'ListBox_Rename_Files
        '
        Me.ListBox_Rename_Files.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox_Rename_Files.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_Rename_Files.FormattingEnabled = True
        Me.ListBox_Rename_Files.HorizontalScrollbar = True
        Me.ListBox_Rename_Files.ItemHeight = 15
        Me.ListBox_Rename_Files.Location = New System.Drawing.Point(5, 355)
        Me.ListBox_Rename_Files.Name = "ListBox_Rename_Files"
        Me.ListBox_Rename_Files.Size = New System.Drawing.Size(763, 124)
        Me.ListBox_Rename_Files.TabIndex = 64
        '
        'Label_Directory_Name
        '
        Me.Label_Directory_Name.AutoSize = True
        Me.Label_Directory_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Directory_Name.Location = New System.Drawing.Point(7, 6)
        Me.Label_Directory_Name.Name = "Label_Directory_Name"
        Me.Label_Directory_Name.Size = New System.Drawing.Size(209, 20)
        Me.Label_Directory_Name.TabIndex = 19
        Me.Label_Directory_Name.Text = "Directory of files to work with"
        '
        'TextBox_Directory_Name
        '
        Me.TextBox_Directory_Name.AllowDrop = True
        Me.TextBox_Directory_Name.Location = New System.Drawing.Point(217, 7)
        Me.TextBox_Directory_Name.Name = "TextBox_Directory_Name"
        Me.TextBox_Directory_Name.Size = New System.Drawing.Size(551, 20)
        Me.TextBox_Directory_Name.TabIndex = 18
        '
        'GroupBox_Remove_Non_Numeric_Text_From_File_Names
        '
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.Controls.Add(Me.Label_Rename_File_Types)
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.Controls.Add(Me.TextBox_Rename_File_Suffix_Types)
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.Controls.Add(Me.Button_Remove_Non_Numeric)
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.Controls.Add(Me.Button_Preview_Rmove_Non_Numeric)
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.Location = New System.Drawing.Point(5, 134)
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.Name = "GroupBox_Remove_Non_Numeric_Text_From_File_Names"
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.Size = New System.Drawing.Size(233, 79)
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.TabIndex = 69
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.TabStop = False
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.Text = "Remove non numeric text from file names"
        '
        'Label_Rename_File_Types
        '
        Me.Label_Rename_File_Types.AutoSize = True
        Me.Label_Rename_File_Types.Location = New System.Drawing.Point(9, 23)
        Me.Label_Rename_File_Types.Name = "Label_Rename_File_Types"
        Me.Label_Rename_File_Types.Size = New System.Drawing.Size(50, 13)
        Me.Label_Rename_File_Types.TabIndex = 70
        Me.Label_Rename_File_Types.Text = "File suffix"
        '
        'TextBox_Rename_File_Suffix_Types
        '
        Me.TextBox_Rename_File_Suffix_Types.AllowDrop = True
        Me.TextBox_Rename_File_Suffix_Types.Location = New System.Drawing.Point(65, 20)
        Me.TextBox_Rename_File_Suffix_Types.Name = "TextBox_Rename_File_Suffix_Types"
        Me.TextBox_Rename_File_Suffix_Types.Size = New System.Drawing.Size(40, 20)
        Me.TextBox_Rename_File_Suffix_Types.TabIndex = 69
        Me.TextBox_Rename_File_Suffix_Types.Text = "*.*"
        '
        'Button_Remove_Non_Numeric
        '
        Me.Button_Remove_Non_Numeric.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Remove_Non_Numeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Remove_Non_Numeric.Location = New System.Drawing.Point(114, 49)
        Me.Button_Remove_Non_Numeric.Name = "Button_Remove_Non_Numeric"
        Me.Button_Remove_Non_Numeric.Size = New System.Drawing.Size(75, 20)
        Me.Button_Remove_Non_Numeric.TabIndex = 67
        Me.Button_Remove_Non_Numeric.Text = "Rename files"
        Me.Button_Remove_Non_Numeric.UseVisualStyleBackColor = False
        Me.Button_Remove_Non_Numeric.Visible = False
        '
        'Button_Preview_Rmove_Non_Numeric
        '
        Me.Button_Preview_Rmove_Non_Numeric.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Preview_Rmove_Non_Numeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Preview_Rmove_Non_Numeric.Location = New System.Drawing.Point(114, 21)
        Me.Button_Preview_Rmove_Non_Numeric.Name = "Button_Preview_Rmove_Non_Numeric"
        Me.Button_Preview_Rmove_Non_Numeric.Size = New System.Drawing.Size(75, 20)
        Me.Button_Preview_Rmove_Non_Numeric.TabIndex = 68
        Me.Button_Preview_Rmove_Non_Numeric.Text = "Preview"
        Me.Button_Preview_Rmove_Non_Numeric.UseVisualStyleBackColor = False
        '
        'TextBox_Working_Renaming
        '
        Me.TextBox_Working_Renaming.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Working_Renaming.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextBox_Working_Renaming.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Working_Renaming.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Working_Renaming.ForeColor = System.Drawing.Color.Red
        Me.TextBox_Working_Renaming.Location = New System.Drawing.Point(612, 484)
        Me.TextBox_Working_Renaming.Name = "TextBox_Working_Renaming"
        Me.TextBox_Working_Renaming.Size = New System.Drawing.Size(150, 31)
        Me.TextBox_Working_Renaming.TabIndex = 65
        Me.TextBox_Working_Renaming.Text = "Working..."
        Me.TextBox_Working_Renaming.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage4.Controls.Add(Me.Button_Zip)
        Me.TabPage4.Controls.Add(Me.Button_Unzip)
        Me.TabPage4.Controls.Add(Me.Button_Move_Email)
        Me.TabPage4.Controls.Add(Me.ComboBox_Required_Associated_File)
        Me.TabPage4.Controls.Add(Me.ComboBox_Source_File)
        Me.TabPage4.Controls.Add(Me.Label_Required_Associated_File)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_Email_Minutes)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_Email_Hours)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_Email_Days)
        Me.TabPage4.Controls.Add(Me.CheckBox_Send_An_Email)
        Me.TabPage4.Controls.Add(Me.CheckBox_Copy_File)
        Me.TabPage4.Controls.Add(Me.CheckBox_Delete_Source_File)
        Me.TabPage4.Controls.Add(Me.GroupBox_Email_Details)
        Me.TabPage4.Controls.Add(Me.Label_Minimum_Byte_Size)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_Minimum_Byte_Size)
        Me.TabPage4.Controls.Add(Me.Label_Source_File)
        Me.TabPage4.Controls.Add(Me.GroupBox_New_File_Details)
        Me.TabPage4.Controls.Add(Me.TextBox_Email_Working)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(777, 518)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Move/email file"
        '
        'Button_Zip
        '
        Me.Button_Zip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zip.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Zip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Zip.Location = New System.Drawing.Point(518, 466)
        Me.Button_Zip.Name = "Button_Zip"
        Me.Button_Zip.Size = New System.Drawing.Size(105, 25)
        Me.Button_Zip.TabIndex = 79
        Me.Button_Zip.Text = "Zip file"
        Me.Button_Zip.UseVisualStyleBackColor = False
        Me.Button_Zip.Visible = False
        '
        'Button_Unzip
        '
        Me.Button_Unzip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Unzip.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Unzip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Unzip.Location = New System.Drawing.Point(410, 466)
        Me.Button_Unzip.Name = "Button_Unzip"
        Me.Button_Unzip.Size = New System.Drawing.Size(105, 25)
        Me.Button_Unzip.TabIndex = 78
        Me.Button_Unzip.Text = "Unzip file"
        Me.Button_Unzip.UseVisualStyleBackColor = False
        Me.Button_Unzip.Visible = False
        '
        'Button_Move_Email
        '
        Me.Button_Move_Email.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Move_Email.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Move_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Move_Email.Location = New System.Drawing.Point(626, 466)
        Me.Button_Move_Email.Name = "Button_Move_Email"
        Me.Button_Move_Email.Size = New System.Drawing.Size(136, 25)
        Me.Button_Move_Email.TabIndex = 66
        Me.Button_Move_Email.Text = "Move File / Send eMail"
        Me.Button_Move_Email.UseVisualStyleBackColor = False
        '
        'ComboBox_Required_Associated_File
        '
        Me.ComboBox_Required_Associated_File.AllowDrop = True
        Me.ComboBox_Required_Associated_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Required_Associated_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Required_Associated_File.FormattingEnabled = True
        Me.ComboBox_Required_Associated_File.Location = New System.Drawing.Point(178, 67)
        Me.ComboBox_Required_Associated_File.MaxDropDownItems = 20
        Me.ComboBox_Required_Associated_File.Name = "ComboBox_Required_Associated_File"
        Me.ComboBox_Required_Associated_File.Size = New System.Drawing.Size(583, 21)
        Me.ComboBox_Required_Associated_File.TabIndex = 76
        '
        'ComboBox_Source_File
        '
        Me.ComboBox_Source_File.AllowDrop = True
        Me.ComboBox_Source_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Source_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Source_File.FormattingEnabled = True
        Me.ComboBox_Source_File.Location = New System.Drawing.Point(178, 15)
        Me.ComboBox_Source_File.MaxDropDownItems = 20
        Me.ComboBox_Source_File.Name = "ComboBox_Source_File"
        Me.ComboBox_Source_File.Size = New System.Drawing.Size(583, 21)
        Me.ComboBox_Source_File.TabIndex = 18
        '
        'Label_Required_Associated_File
        '
        Me.Label_Required_Associated_File.AutoSize = True
        Me.Label_Required_Associated_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Required_Associated_File.Location = New System.Drawing.Point(21, 71)
        Me.Label_Required_Associated_File.Name = "Label_Required_Associated_File"
        Me.Label_Required_Associated_File.Size = New System.Drawing.Size(120, 13)
        Me.Label_Required_Associated_File.TabIndex = 75
        Me.Label_Required_Associated_File.Text = "Required associated file"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(664, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "Minutes:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(563, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Hours:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(461, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Days:"
        '
        'NumericUpDown_Email_Minutes
        '
        Me.NumericUpDown_Email_Minutes.Location = New System.Drawing.Point(712, 42)
        Me.NumericUpDown_Email_Minutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDown_Email_Minutes.Minimum = New Decimal(New Integer() {59, 0, 0, -2147483648})
        Me.NumericUpDown_Email_Minutes.Name = "NumericUpDown_Email_Minutes"
        Me.NumericUpDown_Email_Minutes.Size = New System.Drawing.Size(49, 20)
        Me.NumericUpDown_Email_Minutes.TabIndex = 70
        '
        'NumericUpDown_Email_Hours
        '
        Me.NumericUpDown_Email_Hours.Location = New System.Drawing.Point(606, 42)
        Me.NumericUpDown_Email_Hours.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NumericUpDown_Email_Hours.Minimum = New Decimal(New Integer() {23, 0, 0, -2147483648})
        Me.NumericUpDown_Email_Hours.Name = "NumericUpDown_Email_Hours"
        Me.NumericUpDown_Email_Hours.Size = New System.Drawing.Size(49, 20)
        Me.NumericUpDown_Email_Hours.TabIndex = 69
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(357, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "File older than time:"
        '
        'NumericUpDown_Email_Days
        '
        Me.NumericUpDown_Email_Days.Location = New System.Drawing.Point(497, 42)
        Me.NumericUpDown_Email_Days.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDown_Email_Days.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.NumericUpDown_Email_Days.Name = "NumericUpDown_Email_Days"
        Me.NumericUpDown_Email_Days.Size = New System.Drawing.Size(49, 20)
        Me.NumericUpDown_Email_Days.TabIndex = 67
        '
        'CheckBox_Send_An_Email
        '
        Me.CheckBox_Send_An_Email.AutoSize = True
        Me.CheckBox_Send_An_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Send_An_Email.Location = New System.Drawing.Point(404, 94)
        Me.CheckBox_Send_An_Email.Name = "CheckBox_Send_An_Email"
        Me.CheckBox_Send_An_Email.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox_Send_An_Email.TabIndex = 15
        Me.CheckBox_Send_An_Email.Text = "Send an email"
        Me.CheckBox_Send_An_Email.UseVisualStyleBackColor = True
        '
        'CheckBox_Copy_File
        '
        Me.CheckBox_Copy_File.AutoSize = True
        Me.CheckBox_Copy_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Copy_File.Location = New System.Drawing.Point(23, 94)
        Me.CheckBox_Copy_File.Name = "CheckBox_Copy_File"
        Me.CheckBox_Copy_File.Size = New System.Drawing.Size(182, 17)
        Me.CheckBox_Copy_File.TabIndex = 14
        Me.CheckBox_Copy_File.Text = "Copy the file to a new destination"
        Me.CheckBox_Copy_File.UseVisualStyleBackColor = True
        '
        'CheckBox_Delete_Source_File
        '
        Me.CheckBox_Delete_Source_File.AutoSize = True
        Me.CheckBox_Delete_Source_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Delete_Source_File.Location = New System.Drawing.Point(222, 94)
        Me.CheckBox_Delete_Source_File.Name = "CheckBox_Delete_Source_File"
        Me.CheckBox_Delete_Source_File.Size = New System.Drawing.Size(176, 17)
        Me.CheckBox_Delete_Source_File.TabIndex = 13
        Me.CheckBox_Delete_Source_File.Text = "Delete source file when finished"
        Me.CheckBox_Delete_Source_File.UseVisualStyleBackColor = True
        '
        'GroupBox_Email_Details
        '
        Me.GroupBox_Email_Details.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Email_Details.BackColor = System.Drawing.Color.SkyBlue
        Me.GroupBox_Email_Details.Controls.Add(Me.ListBox_Email_Message_Options)
        Me.GroupBox_Email_Details.Controls.Add(Me.Label_Email_Output_Message)
        Me.GroupBox_Email_Details.Controls.Add(Me.CheckBox_Email_BCC_List)
        Me.GroupBox_Email_Details.Controls.Add(Me.CheckBox_Email_CC_List)
        Me.GroupBox_Email_Details.Controls.Add(Me.CheckBox_Email_To_List)
        Me.GroupBox_Email_Details.Controls.Add(Me.ComboBox_Email_Subject)
        Me.GroupBox_Email_Details.Controls.Add(Me.ComboBox_Email_BCC)
        Me.GroupBox_Email_Details.Controls.Add(Me.ComboBox_Email_CC)
        Me.GroupBox_Email_Details.Controls.Add(Me.ComboBox_Email_To)
        Me.GroupBox_Email_Details.Controls.Add(Me.ComboBox_Email_From)
        Me.GroupBox_Email_Details.Controls.Add(Me.Label_From)
        Me.GroupBox_Email_Details.Controls.Add(Me.CheckBox_Email_If_File_Below_Minimum_Size)
        Me.GroupBox_Email_Details.Controls.Add(Me.CheckBox_Email_Attach_Source_File)
        Me.GroupBox_Email_Details.Controls.Add(Me.Label_Email_Message)
        Me.GroupBox_Email_Details.Controls.Add(Me.TextBox_Email_Message)
        Me.GroupBox_Email_Details.Controls.Add(Me.Label_Email_Subject)
        Me.GroupBox_Email_Details.Controls.Add(Me.Label_Email_Bcc)
        Me.GroupBox_Email_Details.Controls.Add(Me.Label_Email_CC)
        Me.GroupBox_Email_Details.Controls.Add(Me.Label_Email_To)
        Me.GroupBox_Email_Details.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Email_Details.Location = New System.Drawing.Point(21, 196)
        Me.GroupBox_Email_Details.Name = "GroupBox_Email_Details"
        Me.GroupBox_Email_Details.Size = New System.Drawing.Size(740, 270)
        Me.GroupBox_Email_Details.TabIndex = 5
        Me.GroupBox_Email_Details.TabStop = False
        Me.GroupBox_Email_Details.Text = "Email details"
        Me.GroupBox_Email_Details.Visible = False
        '
        'ListBox_Email_Message_Options
        '
        Me.ListBox_Email_Message_Options.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_Email_Message_Options.FormattingEnabled = True
        Me.ListBox_Email_Message_Options.Items.AddRange(New Object() {"<SourceFile>", "<RequiredAssociatedFile>", "<FileOlderThanDays>", "<FileOlderThanHours>", "<FileOlderThanMins>", "<DestinationFileName>", "<MinimumSizeBytes>", "<MinimumSizeKb>", "<ActualFileSizeBytes>", "<ActualFileSizeKb>", "%DAY%", "%DD%\%MM%\%YYYY%", "%HH%:%MN%:%SS%", "%DD%", "%MM%", "%YYYY%", "%D%", "%M%", "%YY%", "%HH%", "%MN%", "%SS%", "%H%", "%N%", "%S%"})
        Me.ListBox_Email_Message_Options.Location = New System.Drawing.Point(8, 157)
        Me.ListBox_Email_Message_Options.Name = "ListBox_Email_Message_Options"
        Me.ListBox_Email_Message_Options.Size = New System.Drawing.Size(161, 108)
        Me.ListBox_Email_Message_Options.TabIndex = 25
        '
        'Label_Email_Output_Message
        '
        Me.Label_Email_Output_Message.AutoSize = True
        Me.Label_Email_Output_Message.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Email_Output_Message.Location = New System.Drawing.Point(7, 143)
        Me.Label_Email_Output_Message.Name = "Label_Email_Output_Message"
        Me.Label_Email_Output_Message.Size = New System.Drawing.Size(84, 13)
        Me.Label_Email_Output_Message.TabIndex = 24
        Me.Label_Email_Output_Message.Text = "Output message"
        '
        'CheckBox_Email_BCC_List
        '
        Me.CheckBox_Email_BCC_List.AutoSize = True
        Me.CheckBox_Email_BCC_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Email_BCC_List.Location = New System.Drawing.Point(74, 115)
        Me.CheckBox_Email_BCC_List.Name = "CheckBox_Email_BCC_List"
        Me.CheckBox_Email_BCC_List.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_Email_BCC_List.TabIndex = 23
        Me.CheckBox_Email_BCC_List.Text = "Use semicolon list"
        Me.CheckBox_Email_BCC_List.UseVisualStyleBackColor = True
        '
        'CheckBox_Email_CC_List
        '
        Me.CheckBox_Email_CC_List.AutoSize = True
        Me.CheckBox_Email_CC_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Email_CC_List.Location = New System.Drawing.Point(74, 90)
        Me.CheckBox_Email_CC_List.Name = "CheckBox_Email_CC_List"
        Me.CheckBox_Email_CC_List.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_Email_CC_List.TabIndex = 22
        Me.CheckBox_Email_CC_List.Text = "Use semicolon list"
        Me.CheckBox_Email_CC_List.UseVisualStyleBackColor = True
        '
        'CheckBox_Email_To_List
        '
        Me.CheckBox_Email_To_List.AutoSize = True
        Me.CheckBox_Email_To_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Email_To_List.Location = New System.Drawing.Point(74, 64)
        Me.CheckBox_Email_To_List.Name = "CheckBox_Email_To_List"
        Me.CheckBox_Email_To_List.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_Email_To_List.TabIndex = 21
        Me.CheckBox_Email_To_List.Text = "Use semicolon list"
        Me.CheckBox_Email_To_List.UseVisualStyleBackColor = True
        '
        'ComboBox_Email_Subject
        '
        Me.ComboBox_Email_Subject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Email_Subject.FormattingEnabled = True
        Me.ComboBox_Email_Subject.Location = New System.Drawing.Point(225, 139)
        Me.ComboBox_Email_Subject.MaxDropDownItems = 20
        Me.ComboBox_Email_Subject.Name = "ComboBox_Email_Subject"
        Me.ComboBox_Email_Subject.Size = New System.Drawing.Size(505, 21)
        Me.ComboBox_Email_Subject.TabIndex = 20
        '
        'ComboBox_Email_BCC
        '
        Me.ComboBox_Email_BCC.AllowDrop = True
        Me.ComboBox_Email_BCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Email_BCC.FormattingEnabled = True
        Me.ComboBox_Email_BCC.Location = New System.Drawing.Point(225, 113)
        Me.ComboBox_Email_BCC.MaxDropDownItems = 20
        Me.ComboBox_Email_BCC.Name = "ComboBox_Email_BCC"
        Me.ComboBox_Email_BCC.Size = New System.Drawing.Size(505, 21)
        Me.ComboBox_Email_BCC.TabIndex = 19
        '
        'ComboBox_Email_CC
        '
        Me.ComboBox_Email_CC.AllowDrop = True
        Me.ComboBox_Email_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Email_CC.FormattingEnabled = True
        Me.ComboBox_Email_CC.Location = New System.Drawing.Point(225, 86)
        Me.ComboBox_Email_CC.MaxDropDownItems = 20
        Me.ComboBox_Email_CC.Name = "ComboBox_Email_CC"
        Me.ComboBox_Email_CC.Size = New System.Drawing.Size(505, 21)
        Me.ComboBox_Email_CC.TabIndex = 18
        '
        'ComboBox_Email_To
        '
        Me.ComboBox_Email_To.AllowDrop = True
        Me.ComboBox_Email_To.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Email_To.FormattingEnabled = True
        Me.ComboBox_Email_To.Location = New System.Drawing.Point(225, 59)
        Me.ComboBox_Email_To.MaxDropDownItems = 20
        Me.ComboBox_Email_To.Name = "ComboBox_Email_To"
        Me.ComboBox_Email_To.Size = New System.Drawing.Size(505, 21)
        Me.ComboBox_Email_To.TabIndex = 17
        '
        'ComboBox_Email_From
        '
        Me.ComboBox_Email_From.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Email_From.FormattingEnabled = True
        Me.ComboBox_Email_From.Location = New System.Drawing.Point(225, 32)
        Me.ComboBox_Email_From.MaxDropDownItems = 20
        Me.ComboBox_Email_From.Name = "ComboBox_Email_From"
        Me.ComboBox_Email_From.Size = New System.Drawing.Size(505, 21)
        Me.ComboBox_Email_From.TabIndex = 16
        '
        'Label_From
        '
        Me.Label_From.AutoSize = True
        Me.Label_From.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_From.Location = New System.Drawing.Point(184, 33)
        Me.Label_From.Name = "Label_From"
        Me.Label_From.Size = New System.Drawing.Size(33, 13)
        Me.Label_From.TabIndex = 15
        Me.Label_From.Text = "From:"
        '
        'CheckBox_Email_If_File_Below_Minimum_Size
        '
        Me.CheckBox_Email_If_File_Below_Minimum_Size.AutoSize = True
        Me.CheckBox_Email_If_File_Below_Minimum_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Email_If_File_Below_Minimum_Size.Location = New System.Drawing.Point(225, 14)
        Me.CheckBox_Email_If_File_Below_Minimum_Size.Name = "CheckBox_Email_If_File_Below_Minimum_Size"
        Me.CheckBox_Email_If_File_Below_Minimum_Size.Size = New System.Drawing.Size(288, 17)
        Me.CheckBox_Email_If_File_Below_Minimum_Size.TabIndex = 13
        Me.CheckBox_Email_If_File_Below_Minimum_Size.Text = "Email if the file is missing or below the minimum byte size"
        Me.CheckBox_Email_If_File_Below_Minimum_Size.UseVisualStyleBackColor = True
        '
        'CheckBox_Email_Attach_Source_File
        '
        Me.CheckBox_Email_Attach_Source_File.AutoSize = True
        Me.CheckBox_Email_Attach_Source_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Email_Attach_Source_File.Location = New System.Drawing.Point(519, 14)
        Me.CheckBox_Email_Attach_Source_File.Name = "CheckBox_Email_Attach_Source_File"
        Me.CheckBox_Email_Attach_Source_File.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox_Email_Attach_Source_File.TabIndex = 12
        Me.CheckBox_Email_Attach_Source_File.Text = "Attach source file"
        Me.CheckBox_Email_Attach_Source_File.UseVisualStyleBackColor = True
        '
        'Label_Email_Message
        '
        Me.Label_Email_Message.AutoSize = True
        Me.Label_Email_Message.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Email_Message.Location = New System.Drawing.Point(169, 168)
        Me.Label_Email_Message.Name = "Label_Email_Message"
        Me.Label_Email_Message.Size = New System.Drawing.Size(53, 13)
        Me.Label_Email_Message.TabIndex = 11
        Me.Label_Email_Message.Text = "Message:"
        '
        'TextBox_Email_Message
        '
        Me.TextBox_Email_Message.AllowDrop = True
        Me.TextBox_Email_Message.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Email_Message.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Email_Message.Location = New System.Drawing.Point(225, 165)
        Me.TextBox_Email_Message.Multiline = True
        Me.TextBox_Email_Message.Name = "TextBox_Email_Message"
        Me.TextBox_Email_Message.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Email_Message.Size = New System.Drawing.Size(505, 99)
        Me.TextBox_Email_Message.TabIndex = 10
        '
        'Label_Email_Subject
        '
        Me.Label_Email_Subject.AutoSize = True
        Me.Label_Email_Subject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Email_Subject.Location = New System.Drawing.Point(174, 142)
        Me.Label_Email_Subject.Name = "Label_Email_Subject"
        Me.Label_Email_Subject.Size = New System.Drawing.Size(46, 13)
        Me.Label_Email_Subject.TabIndex = 9
        Me.Label_Email_Subject.Text = "Subject:"
        '
        'Label_Email_Bcc
        '
        Me.Label_Email_Bcc.AutoSize = True
        Me.Label_Email_Bcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Email_Bcc.Location = New System.Drawing.Point(190, 116)
        Me.Label_Email_Bcc.Name = "Label_Email_Bcc"
        Me.Label_Email_Bcc.Size = New System.Drawing.Size(29, 13)
        Me.Label_Email_Bcc.TabIndex = 7
        Me.Label_Email_Bcc.Text = "Bcc:"
        '
        'Label_Email_CC
        '
        Me.Label_Email_CC.AutoSize = True
        Me.Label_Email_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Email_CC.Location = New System.Drawing.Point(194, 91)
        Me.Label_Email_CC.Name = "Label_Email_CC"
        Me.Label_Email_CC.Size = New System.Drawing.Size(23, 13)
        Me.Label_Email_CC.TabIndex = 5
        Me.Label_Email_CC.Text = "Cc:"
        '
        'Label_Email_To
        '
        Me.Label_Email_To.AutoSize = True
        Me.Label_Email_To.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Email_To.Location = New System.Drawing.Point(194, 65)
        Me.Label_Email_To.Name = "Label_Email_To"
        Me.Label_Email_To.Size = New System.Drawing.Size(23, 13)
        Me.Label_Email_To.TabIndex = 3
        Me.Label_Email_To.Text = "To:"
        '
        'Label_Minimum_Byte_Size
        '
        Me.Label_Minimum_Byte_Size.AutoSize = True
        Me.Label_Minimum_Byte_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Minimum_Byte_Size.Location = New System.Drawing.Point(21, 46)
        Me.Label_Minimum_Byte_Size.Name = "Label_Minimum_Byte_Size"
        Me.Label_Minimum_Byte_Size.Size = New System.Drawing.Size(108, 13)
        Me.Label_Minimum_Byte_Size.TabIndex = 6
        Me.Label_Minimum_Byte_Size.Text = "Minimum file byte size"
        '
        'NumericUpDown_Minimum_Byte_Size
        '
        Me.NumericUpDown_Minimum_Byte_Size.Increment = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NumericUpDown_Minimum_Byte_Size.Location = New System.Drawing.Point(178, 42)
        Me.NumericUpDown_Minimum_Byte_Size.Maximum = New Decimal(New Integer() {1215752191, 23, 0, 0})
        Me.NumericUpDown_Minimum_Byte_Size.Name = "NumericUpDown_Minimum_Byte_Size"
        Me.NumericUpDown_Minimum_Byte_Size.Size = New System.Drawing.Size(132, 20)
        Me.NumericUpDown_Minimum_Byte_Size.TabIndex = 5
        '
        'Label_Source_File
        '
        Me.Label_Source_File.AutoSize = True
        Me.Label_Source_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Source_File.Location = New System.Drawing.Point(21, 17)
        Me.Label_Source_File.Name = "Label_Source_File"
        Me.Label_Source_File.Size = New System.Drawing.Size(158, 13)
        Me.Label_Source_File.TabIndex = 2
        Me.Label_Source_File.Text = "Source file or folder(no wildcard)"
        '
        'GroupBox_New_File_Details
        '
        Me.GroupBox_New_File_Details.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_New_File_Details.BackColor = System.Drawing.Color.SkyBlue
        Me.GroupBox_New_File_Details.Controls.Add(Me.CheckBox_MoveEmail_Delete_Old_Directory)
        Me.GroupBox_New_File_Details.Controls.Add(Me.ComboBox_Destination_File)
        Me.GroupBox_New_File_Details.Controls.Add(Me.Label_Destination_File)
        Me.GroupBox_New_File_Details.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_New_File_Details.Location = New System.Drawing.Point(21, 117)
        Me.GroupBox_New_File_Details.Name = "GroupBox_New_File_Details"
        Me.GroupBox_New_File_Details.Size = New System.Drawing.Size(740, 73)
        Me.GroupBox_New_File_Details.TabIndex = 4
        Me.GroupBox_New_File_Details.TabStop = False
        Me.GroupBox_New_File_Details.Text = "New file details"
        Me.GroupBox_New_File_Details.Visible = False
        '
        'CheckBox_MoveEmail_Delete_Old_Directory
        '
        Me.CheckBox_MoveEmail_Delete_Old_Directory.AutoSize = True
        Me.CheckBox_MoveEmail_Delete_Old_Directory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_MoveEmail_Delete_Old_Directory.Location = New System.Drawing.Point(200, 51)
        Me.CheckBox_MoveEmail_Delete_Old_Directory.Name = "CheckBox_MoveEmail_Delete_Old_Directory"
        Me.CheckBox_MoveEmail_Delete_Old_Directory.Size = New System.Drawing.Size(402, 17)
        Me.CheckBox_MoveEmail_Delete_Old_Directory.TabIndex = 18
        Me.CheckBox_MoveEmail_Delete_Old_Directory.Text = "Delete the 'Destination' directory and contents before copying the new files over"
        Me.CheckBox_MoveEmail_Delete_Old_Directory.UseVisualStyleBackColor = True
        '
        'ComboBox_Destination_File
        '
        Me.ComboBox_Destination_File.AllowDrop = True
        Me.ComboBox_Destination_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Destination_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Destination_File.FormattingEnabled = True
        Me.ComboBox_Destination_File.Location = New System.Drawing.Point(200, 24)
        Me.ComboBox_Destination_File.MaxDropDownItems = 20
        Me.ComboBox_Destination_File.Name = "ComboBox_Destination_File"
        Me.ComboBox_Destination_File.Size = New System.Drawing.Size(505, 21)
        Me.ComboBox_Destination_File.TabIndex = 17
        '
        'Label_Destination_File
        '
        Me.Label_Destination_File.AutoSize = True
        Me.Label_Destination_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Destination_File.Location = New System.Drawing.Point(16, 27)
        Me.Label_Destination_File.Name = "Label_Destination_File"
        Me.Label_Destination_File.Size = New System.Drawing.Size(180, 13)
        Me.Label_Destination_File.TabIndex = 3
        Me.Label_Destination_File.Text = "Destination folder (file name optional)"
        '
        'TextBox_Email_Working
        '
        Me.TextBox_Email_Working.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Email_Working.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextBox_Email_Working.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Email_Working.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Email_Working.ForeColor = System.Drawing.Color.Red
        Me.TextBox_Email_Working.Location = New System.Drawing.Point(612, 484)
        Me.TextBox_Email_Working.Name = "TextBox_Email_Working"
        Me.TextBox_Email_Working.Size = New System.Drawing.Size(150, 31)
        Me.TextBox_Email_Working.TabIndex = 77
        Me.TextBox_Email_Working.Text = "Working..."
        Me.TextBox_Email_Working.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage5.Controls.Add(Me.LabelFTP_Required_Associated_File_1)
        Me.TabPage5.Controls.Add(Me.Button_FTP_Populate_Fields)
        Me.TabPage5.Controls.Add(Me.Button_FTP_Upload_Test)
        Me.TabPage5.Controls.Add(Me.Label_FTP_Local_File)
        Me.TabPage5.Controls.Add(Me.Button_FTP_Download_Upload)
        Me.TabPage5.Controls.Add(Me.ComboBox_FTP_File)
        Me.TabPage5.Controls.Add(Me.ComboBox_FTP_Required_Associated_File)
        Me.TabPage5.Controls.Add(Me.Label_FTP_Required_Associated_File)
        Me.TabPage5.Controls.Add(Me.Label_FTP_Process)
        Me.TabPage5.Controls.Add(Me.Button_FTP_Connect)
        Me.TabPage5.Controls.Add(Me.TextBox_FTP_Working)
        Me.TabPage5.Controls.Add(Me.ComboBox_Copy_FTP_File_To)
        Me.TabPage5.Controls.Add(Me.ComboBox_FTP_File_List)
        Me.TabPage5.Controls.Add(Me.GroupBox_FTP_Log_File)
        Me.TabPage5.Controls.Add(Me.Button_FTP_Add_To_List)
        Me.TabPage5.Controls.Add(Me.Button_Download_Test)
        Me.TabPage5.Controls.Add(Me.CheckBox_FTP_Use_List)
        Me.TabPage5.Controls.Add(Me.Label_FTP_minimum_file_size)
        Me.TabPage5.Controls.Add(Me.NumericUpDown_FTP_Minimum_file_size)
        Me.TabPage5.Controls.Add(Me.Label_FTP_File_List)
        Me.TabPage5.Controls.Add(Me.Label_FTP_File)
        Me.TabPage5.Controls.Add(Me.Label_FTP_Password)
        Me.TabPage5.Controls.Add(Me.Label_FTP_User)
    End Sub
End Class
