Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'Button_Non_Numeric
        '
        Me.Button_Non_Numeric.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Non_Numeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Non_Numeric.Location = New System.Drawing.Point(143, 90)
        Me.Button_Non_Numeric.Name = "Button_Non_Numeric"
        Me.Button_Non_Numeric.Size = New System.Drawing.Size(112, 20)
        Me.Button_Non_Numeric.TabIndex = 65
        Me.Button_Non_Numeric.Text = "Remove non numeric"
        Me.Button_Non_Numeric.UseVisualStyleBackColor = False
        '
        'ComboBox_Search_File_Types
        '
        Me.ComboBox_Search_File_Types.FormattingEnabled = True
        Me.ComboBox_Search_File_Types.Location = New System.Drawing.Point(144, 43)
        Me.ComboBox_Search_File_Types.MaxDropDownItems = 20
        Me.ComboBox_Search_File_Types.Name = "ComboBox_Search_File_Types"
        Me.ComboBox_Search_File_Types.Size = New System.Drawing.Size(134, 21)
        Me.ComboBox_Search_File_Types.TabIndex = 64
        Me.ComboBox_Search_File_Types.Text = "*.*"
        Me.ComboBox_Search_File_Types.Visible = False
        '
        'ComboBox_List_To_Find
        '
        Me.ComboBox_List_To_Find.AllowDrop = True
        Me.ComboBox_List_To_Find.FormattingEnabled = True
        Me.ComboBox_List_To_Find.Location = New System.Drawing.Point(144, 67)
        Me.ComboBox_List_To_Find.MaxDropDownItems = 20
        Me.ComboBox_List_To_Find.Name = "ComboBox_List_To_Find"
        Me.ComboBox_List_To_Find.Size = New System.Drawing.Size(258, 21)
        Me.ComboBox_List_To_Find.TabIndex = 63
        '
        'ComboBox_File_To_Search
        '
        Me.ComboBox_File_To_Search.AllowDrop = True
        Me.ComboBox_File_To_Search.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_File_To_Search.FormattingEnabled = True
        Me.ComboBox_File_To_Search.Location = New System.Drawing.Point(144, 4)
        Me.ComboBox_File_To_Search.MaxDropDownItems = 20
        Me.ComboBox_File_To_Search.Name = "ComboBox_File_To_Search"
        Me.ComboBox_File_To_Search.Size = New System.Drawing.Size(365, 21)
        Me.ComboBox_File_To_Search.TabIndex = 62
        '
        'Button_ISBN10
        '
        Me.Button_ISBN10.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_ISBN10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ISBN10.Location = New System.Drawing.Point(254, 90)
        Me.Button_ISBN10.Name = "Button_ISBN10"
        Me.Button_ISBN10.Size = New System.Drawing.Size(48, 20)
        Me.Button_ISBN10.TabIndex = 59
        Me.Button_ISBN10.Text = "ISBN1&0"
        Me.Button_ISBN10.UseVisualStyleBackColor = False
        '
        'Button_ISBN13
        '
        Me.Button_ISBN13.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_ISBN13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ISBN13.Location = New System.Drawing.Point(302, 90)
        Me.Button_ISBN13.Name = "Button_ISBN13"
        Me.Button_ISBN13.Size = New System.Drawing.Size(48, 20)
        Me.Button_ISBN13.TabIndex = 58
        Me.Button_ISBN13.Text = "ISBN1&3"
        Me.Button_ISBN13.UseVisualStyleBackColor = False
        '
        'Button_View_Highlighted_File
        '
        Me.Button_View_Highlighted_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_View_Highlighted_File.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_View_Highlighted_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_View_Highlighted_File.Location = New System.Drawing.Point(6, 457)
        Me.Button_View_Highlighted_File.Name = "Button_View_Highlighted_File"
        Me.Button_View_Highlighted_File.Size = New System.Drawing.Size(105, 20)
        Me.Button_View_Highlighted_File.TabIndex = 57
        Me.Button_View_Highlighted_File.Text = "Vie&w folder"
        Me.Button_View_Highlighted_File.UseVisualStyleBackColor = False
        Me.Button_View_Highlighted_File.Visible = False
        '
        'Button_Search_Within_Clip_Board
        '
        Me.Button_Search_Within_Clip_Board.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Search_Within_Clip_Board.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Search_Within_Clip_Board.Location = New System.Drawing.Point(6, 21)
        Me.Button_Search_Within_Clip_Board.Name = "Button_Search_Within_Clip_Board"
        Me.Button_Search_Within_Clip_Board.Size = New System.Drawing.Size(97, 20)
        Me.Button_Search_Within_Clip_Board.TabIndex = 55
        Me.Button_Search_Within_Clip_Board.Text = "Search in cl&ipboard"
        Me.Button_Search_Within_Clip_Board.UseVisualStyleBackColor = False
        '
        'Button_Clear_Results
        '
        Me.Button_Clear_Results.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Clear_Results.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Clear_Results.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Clear_Results.Location = New System.Drawing.Point(438, 457)
        Me.Button_Clear_Results.Name = "Button_Clear_Results"
        Me.Button_Clear_Results.Size = New System.Drawing.Size(105, 20)
        Me.Button_Clear_Results.TabIndex = 54
        Me.Button_Clear_Results.Text = "C&lear results list"
        Me.Button_Clear_Results.UseVisualStyleBackColor = False
        '
        'Button_Use_Highlighted_File
        '
        Me.Button_Use_Highlighted_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Use_Highlighted_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Use_Highlighted_File.Location = New System.Drawing.Point(515, 4)
        Me.Button_Use_Highlighted_File.Name = "Button_Use_Highlighted_File"
        Me.Button_Use_Highlighted_File.Size = New System.Drawing.Size(68, 45)
        Me.Button_Use_Highlighted_File.TabIndex = 53
        Me.Button_Use_Highlighted_File.Text = "Search in highlighted file"
        Me.Button_Use_Highlighted_File.UseVisualStyleBackColor = True
        Me.Button_Use_Highlighted_File.Visible = False
        '
        'CheckBox_File_Folder_List
        '
        Me.CheckBox_File_Folder_List.AutoSize = True
        Me.CheckBox_File_Folder_List.Location = New System.Drawing.Point(391, 26)
        Me.CheckBox_File_Folder_List.Name = "CheckBox_File_Folder_List"
        Me.CheckBox_File_Folder_List.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox_File_Folder_List.TabIndex = 77
        Me.CheckBox_File_Folder_List.Text = "List only files/folders"
        Me.CheckBox_File_Folder_List.UseVisualStyleBackColor = True
        Me.CheckBox_File_Folder_List.Visible = False
        '
        'Button_Display_Save_Options_Show
        '
        Me.Button_Display_Save_Options_Show.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Display_Save_Options_Show.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Display_Save_Options_Show.Location = New System.Drawing.Point(698, 172)
        Me.Button_Display_Save_Options_Show.Name = "Button_Display_Save_Options_Show"
        Me.Button_Display_Save_Options_Show.Size = New System.Drawing.Size(75, 20)
        Me.Button_Display_Save_Options_Show.TabIndex = 113
        Me.Button_Display_Save_Options_Show.Text = "<< Save op.."
        Me.Button_Display_Save_Options_Show.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage2.Controls.Add(Me.ListBox_Grid)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_LinesToDisplay)
        Me.TabPage2.Controls.Add(Me.Label_Filter_Selected_Line_Number)
        Me.TabPage2.Controls.Add(Me.Label_Lines_To_Display)
        Me.TabPage2.Controls.Add(Me.Label_Filter_Selected_Line)
        Me.TabPage2.Controls.Add(Me.Button_Filter_Sort_Grid)
        Me.TabPage2.Controls.Add(Me.GroupBox_New_Column_Header)
        Me.TabPage2.Controls.Add(Me.Label_Found_Filter)
        Me.TabPage2.Controls.Add(Me.Label_Matches_Count_Filter)
        Me.TabPage2.Controls.Add(Me.Button_View_File)
        Me.TabPage2.Controls.Add(Me.ComboBox_Header_File)
        Me.TabPage2.Controls.Add(Me.ComboBox_File_Name)
        Me.TabPage2.Controls.Add(Me.Label_Line_Number)
        Me.TabPage2.Controls.Add(Me.Label_Line_Number_Label)
        Me.TabPage2.Controls.Add(Me.GroupBox_Split)
        Me.TabPage2.Controls.Add(Me.GroupBox_Filter_TrimPad)
        Me.TabPage2.Controls.Add(Me.Button_Copy_Listbox_Grid_To_Clipboard)
        Me.TabPage2.Controls.Add(Me.Button_Paste_Clip_Board_To_Listbox_Grid)
        Me.TabPage2.Controls.Add(Me.TextBox_Pasted_Data)
        Me.TabPage2.Controls.Add(Me.Button_File)
        Me.TabPage2.Controls.Add(Me.Label_Header_Source_File)
        Me.TabPage2.Controls.Add(Me.Label_Header_Source_Line)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_Header_Line)
        Me.TabPage2.Controls.Add(Me.Button_Save)
        Me.TabPage2.Controls.Add(Me.Label_File_Name)
        Me.TabPage2.Controls.Add(Me.TextBox_Working)
        Me.TabPage2.Controls.Add(Me.GroupBox_Display_Options)
        Me.TabPage2.Controls.Add(Me.GroupBox_Filter_Convert)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(777, 518)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Filter"
        '
        'ListBox_Grid
        '
        Me.ListBox_Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox_Grid.BackColor = System.Drawing.Color.White
        Me.ListBox_Grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox_Grid.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_Grid.FormattingEnabled = True
        Me.ListBox_Grid.HorizontalScrollbar = True
        Me.ListBox_Grid.ItemHeight = 15
        Me.ListBox_Grid.Location = New System.Drawing.Point(3, 232)
        Me.ListBox_Grid.Name = "ListBox_Grid"
        Me.ListBox_Grid.Size = New System.Drawing.Size(585, 225)
        Me.ListBox_Grid.TabIndex = 44
        '
        'NumericUpDown_LinesToDisplay
        '
        Me.NumericUpDown_LinesToDisplay.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_LinesToDisplay.Location = New System.Drawing.Point(107, 68)
        Me.NumericUpDown_LinesToDisplay.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_LinesToDisplay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_LinesToDisplay.Name = "NumericUpDown_LinesToDisplay"
        Me.NumericUpDown_LinesToDisplay.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_LinesToDisplay.TabIndex = 70
        Me.NumericUpDown_LinesToDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_LinesToDisplay.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label_Filter_Selected_Line_Number
        '
        Me.Label_Filter_Selected_Line_Number.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Filter_Selected_Line_Number.AutoSize = True
        Me.Label_Filter_Selected_Line_Number.Location = New System.Drawing.Point(74, 488)
        Me.Label_Filter_Selected_Line_Number.Name = "Label_Filter_Selected_Line_Number"
        Me.Label_Filter_Selected_Line_Number.Size = New System.Drawing.Size(13, 13)
        Me.Label_Filter_Selected_Line_Number.TabIndex = 88
        Me.Label_Filter_Selected_Line_Number.Text = "0"
        Me.Label_Filter_Selected_Line_Number.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Lines_To_Display
        '
        Me.Label_Lines_To_Display.AutoSize = True
        Me.Label_Lines_To_Display.Location = New System.Drawing.Point(7, 70)
        Me.Label_Lines_To_Display.Name = "Label_Lines_To_Display"
        Me.Label_Lines_To_Display.Size = New System.Drawing.Size(79, 13)
        Me.Label_Lines_To_Display.TabIndex = 71
        Me.Label_Lines_To_Display.Text = "Lines to display"
        '
        'Label_Filter_Selected_Line
        '
        Me.Label_Filter_Selected_Line.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Filter_Selected_Line.AutoSize = True
        Me.Label_Filter_Selected_Line.Location = New System.Drawing.Point(3, 488)
        Me.Label_Filter_Selected_Line.Name = "Label_Filter_Selected_Line"
        Me.Label_Filter_Selected_Line.Size = New System.Drawing.Size(71, 13)
        Me.Label_Filter_Selected_Line.TabIndex = 87
        Me.Label_Filter_Selected_Line.Text = "Selected line:"
        '
        'Button_Filter_Sort_Grid
        '
        Me.Button_Filter_Sort_Grid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Filter_Sort_Grid.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Filter_Sort_Grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Filter_Sort_Grid.Location = New System.Drawing.Point(2, 464)
        Me.Button_Filter_Sort_Grid.Name = "Button_Filter_Sort_Grid"
        Me.Button_Filter_Sort_Grid.Size = New System.Drawing.Size(105, 20)
        Me.Button_Filter_Sort_Grid.TabIndex = 86
        Me.Button_Filter_Sort_Grid.Text = "Sort results A-&Z"
        Me.Button_Filter_Sort_Grid.UseVisualStyleBackColor = False
        '
        'GroupBox_New_Column_Header
        '
        Me.GroupBox_New_Column_Header.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_New_Column_Header.BackColor = System.Drawing.Color.Khaki
        Me.GroupBox_New_Column_Header.Controls.Add(Me.TextBox_New_Column_Header)
        Me.GroupBox_New_Column_Header.Controls.Add(Me.Button_Add_New_Column_Header)
        Me.GroupBox_New_Column_Header.Location = New System.Drawing.Point(67, 278)
        Me.GroupBox_New_Column_Header.Name = "GroupBox_New_Column_Header"
        Me.GroupBox_New_Column_Header.Size = New System.Drawing.Size(353, 85)
        Me.GroupBox_New_Column_Header.TabIndex = 81
        Me.GroupBox_New_Column_Header.TabStop = False
        Me.GroupBox_New_Column_Header.Text = "Add a new column header name"
        Me.GroupBox_New_Column_Header.Visible = False
        '
        'TextBox_New_Column_Header
        '
        Me.TextBox_New_Column_Header.Location = New System.Drawing.Point(13, 20)
        Me.TextBox_New_Column_Header.Name = "TextBox_New_Column_Header"
        Me.TextBox_New_Column_Header.Size = New System.Drawing.Size(327, 20)
        Me.TextBox_New_Column_Header.TabIndex = 58
        '
        'Button_Add_New_Column_Header
        '
        Me.Button_Add_New_Column_Header.Location = New System.Drawing.Point(265, 53)
        Me.Button_Add_New_Column_Header.Name = "Button_Add_New_Column_Header"
        Me.Button_Add_New_Column_Header.Size = New System.Drawing.Size(75, 23)
        Me.Button_Add_New_Column_Header.TabIndex = 57
        Me.Button_Add_New_Column_Header.Text = "Add"
        Me.Button_Add_New_Column_Header.UseVisualStyleBackColor = True
        '
        'Label_Found_Filter
        '
        Me.Label_Found_Filter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Found_Filter.AutoSize = True
        Me.Label_Found_Filter.Location = New System.Drawing.Point(465, 502)
        Me.Label_Found_Filter.Name = "Label_Found_Filter"
        Me.Label_Found_Filter.Size = New System.Drawing.Size(40, 13)
        Me.Label_Found_Filter.TabIndex = 68
        Me.Label_Found_Filter.Text = "Found:"
        Me.Label_Found_Filter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Matches_Count_Filter
        '
        Me.Label_Matches_Count_Filter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Matches_Count_Filter.AutoSize = True
        Me.Label_Matches_Count_Filter.Location = New System.Drawing.Point(508, 502)
        Me.Label_Matches_Count_Filter.Name = "Label_Matches_Count_Filter"
        Me.Label_Matches_Count_Filter.Size = New System.Drawing.Size(13, 13)
        Me.Label_Matches_Count_Filter.TabIndex = 69
        Me.Label_Matches_Count_Filter.Text = "0"
        Me.Label_Matches_Count_Filter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_View_File
        '
        Me.Button_View_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_View_File.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_View_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_View_File.Location = New System.Drawing.Point(110, 464)
        Me.Button_View_File.Name = "Button_View_File"
        Me.Button_View_File.Size = New System.Drawing.Size(105, 20)
        Me.Button_View_File.TabIndex = 67
        Me.Button_View_File.Text = "Vie&w file"
        Me.Button_View_File.UseVisualStyleBackColor = False
        Me.Button_View_File.Visible = False
        '
        'ComboBox_Header_File
        '
        Me.ComboBox_Header_File.AllowDrop = True
        Me.ComboBox_Header_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Header_File.FormattingEnabled = True
        Me.ComboBox_Header_File.Location = New System.Drawing.Point(107, 25)
        Me.ComboBox_Header_File.MaxDropDownItems = 20
        Me.ComboBox_Header_File.Name = "ComboBox_Header_File"
        Me.ComboBox_Header_File.Size = New System.Drawing.Size(255, 21)
        Me.ComboBox_Header_File.TabIndex = 66
        '
        'ComboBox_File_Name
        '
        Me.ComboBox_File_Name.AllowDrop = True
        Me.ComboBox_File_Name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_File_Name.FormattingEnabled = True
        Me.ComboBox_File_Name.Location = New System.Drawing.Point(107, 2)
        Me.ComboBox_File_Name.MaxDropDownItems = 20
        Me.ComboBox_File_Name.Name = "ComboBox_File_Name"
        Me.ComboBox_File_Name.Size = New System.Drawing.Size(255, 21)
        Me.ComboBox_File_Name.TabIndex = 65
        '
        'Label_Line_Number
        '
        Me.Label_Line_Number.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Line_Number.AutoSize = True
        Me.Label_Line_Number.Location = New System.Drawing.Point(508, 488)
        Me.Label_Line_Number.Name = "Label_Line_Number"
        Me.Label_Line_Number.Size = New System.Drawing.Size(13, 13)
        Me.Label_Line_Number.TabIndex = 63
        Me.Label_Line_Number.Text = "0"
        Me.Label_Line_Number.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Line_Number_Label
        '
        Me.Label_Line_Number_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Line_Number_Label.AutoSize = True
        Me.Label_Line_Number_Label.Location = New System.Drawing.Point(437, 488)
        Me.Label_Line_Number_Label.Name = "Label_Line_Number_Label"
        Me.Label_Line_Number_Label.Size = New System.Drawing.Size(68, 13)
        Me.Label_Line_Number_Label.TabIndex = 62
        Me.Label_Line_Number_Label.Text = "Line number:"
        '
        'GroupBox_Split
        '
        Me.GroupBox_Split.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Split.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox_Split.Controls.Add(Me.Button_Refresh_Listbox_Grid)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_Filter_SaveRemovesRightNulls)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_HTML_Col_Break)
        Me.GroupBox_Split.Controls.Add(Me.Button_Pivot_Grid)
        Me.GroupBox_Split.Controls.Add(Me.Button_Dequote)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_Pre_Spaced)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_Multi_Space)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_Quotes)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_Space)
        Me.GroupBox_Split.Controls.Add(Me.Label_Split)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_Pipe)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_Comma)
        Me.GroupBox_Split.Controls.Add(Me.TextBox_Split_Char)
        Me.GroupBox_Split.Controls.Add(Me.CheckBox_Tab)
        Me.GroupBox_Split.Location = New System.Drawing.Point(369, 3)
        Me.GroupBox_Split.Name = "GroupBox_Split"
        Me.GroupBox_Split.Size = New System.Drawing.Size(219, 152)
        Me.GroupBox_Split.TabIndex = 15
        Me.GroupBox_Split.TabStop = False
        Me.GroupBox_Split.Text = "Split"
        '
        'Button_Refresh_Listbox_Grid
        '
        Me.Button_Refresh_Listbox_Grid.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Refresh_Listbox_Grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Refresh_Listbox_Grid.Location = New System.Drawing.Point(142, 122)
        Me.Button_Refresh_Listbox_Grid.Name = "Button_Refresh_Listbox_Grid"
        Me.Button_Refresh_Listbox_Grid.Size = New System.Drawing.Size(71, 25)
        Me.Button_Refresh_Listbox_Grid.TabIndex = 52
        Me.Button_Refresh_Listbox_Grid.Text = "&Grid"
        Me.Button_Refresh_Listbox_Grid.UseVisualStyleBackColor = False
        '
        'CheckBox_Filter_SaveRemovesRightNulls
        '
        Me.CheckBox_Filter_SaveRemovesRightNulls.AutoSize = True
        Me.CheckBox_Filter_SaveRemovesRightNulls.Location = New System.Drawing.Point(6, 132)
        Me.CheckBox_Filter_SaveRemovesRightNulls.Name = "CheckBox_Filter_SaveRemovesRightNulls"
        Me.CheckBox_Filter_SaveRemovesRightNulls.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox_Filter_SaveRemovesRightNulls.TabIndex = 72
        Me.CheckBox_Filter_SaveRemovesRightNulls.Text = "Save removes right nulls"
        Me.CheckBox_Filter_SaveRemovesRightNulls.UseVisualStyleBackColor = True
        '
        'CheckBox_HTML_Col_Break
        '
        Me.CheckBox_HTML_Col_Break.AutoSize = True
        Me.CheckBox_HTML_Col_Break.Location = New System.Drawing.Point(120, 62)
        Me.CheckBox_HTML_Col_Break.Name = "CheckBox_HTML_Col_Break"
        Me.CheckBox_HTML_Col_Break.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox_HTML_Col_Break.TabIndex = 71
        Me.CheckBox_HTML_Col_Break.Text = "HTML/Excel"
        Me.CheckBox_HTML_Col_Break.UseVisualStyleBackColor = True
        Me.CheckBox_HTML_Col_Break.Visible = False
        '
        'Button_Pivot_Grid
        '
        Me.Button_Pivot_Grid.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Pivot_Grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Pivot_Grid.Location = New System.Drawing.Point(142, 94)
        Me.Button_Pivot_Grid.Name = "Button_Pivot_Grid"
        Me.Button_Pivot_Grid.Size = New System.Drawing.Size(71, 25)
        Me.Button_Pivot_Grid.TabIndex = 68
        Me.Button_Pivot_Grid.Text = "Single &line"
        Me.Button_Pivot_Grid.UseVisualStyleBackColor = False
        '
        'Button_Dequote
        '
        Me.Button_Dequote.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Dequote.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Dequote.Location = New System.Drawing.Point(120, 36)
        Me.Button_Dequote.Name = "Button_Dequote"
        Me.Button_Dequote.Size = New System.Drawing.Size(93, 20)
        Me.Button_Dequote.TabIndex = 70
        Me.Button_Dequote.Text = "De-&quote file"
        Me.Button_Dequote.UseVisualStyleBackColor = False
        '
        'CheckBox_Pre_Spaced
        '
        Me.CheckBox_Pre_Spaced.AutoSize = True
        Me.CheckBox_Pre_Spaced.Location = New System.Drawing.Point(6, 94)
        Me.CheckBox_Pre_Spaced.Name = "CheckBox_Pre_Spaced"
        Me.CheckBox_Pre_Spaced.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_Pre_Spaced.TabIndex = 54
        Me.CheckBox_Pre_Spaced.Text = "Pre spaced with \"
        Me.CheckBox_Pre_Spaced.UseVisualStyleBackColor = True
        '
        'CheckBox_Multi_Space
        '
        Me.CheckBox_Multi_Space.AutoSize = True
        Me.CheckBox_Multi_Space.Location = New System.Drawing.Point(6, 79)
        Me.CheckBox_Multi_Space.Name = "CheckBox_Multi_Space"
        Me.CheckBox_Multi_Space.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox_Multi_Space.TabIndex = 53
        Me.CheckBox_Multi_Space.Text = "Multi space and tabs"
        Me.CheckBox_Multi_Space.UseVisualStyleBackColor = True
        '
        'CheckBox_Quotes
        '
        Me.CheckBox_Quotes.AutoSize = True
        Me.CheckBox_Quotes.Location = New System.Drawing.Point(121, 19)
        Me.CheckBox_Quotes.Name = "CheckBox_Quotes"
        Me.CheckBox_Quotes.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox_Quotes.TabIndex = 9
        Me.CheckBox_Quotes.Text = "Double quotes"
        Me.CheckBox_Quotes.UseVisualStyleBackColor = True
        '
        'CheckBox_Space
        '
        Me.CheckBox_Space.AutoSize = True
        Me.CheckBox_Space.Location = New System.Drawing.Point(6, 64)
        Me.CheckBox_Space.Name = "CheckBox_Space"
        Me.CheckBox_Space.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox_Space.TabIndex = 8
        Me.CheckBox_Space.Text = "Space"
        Me.CheckBox_Space.UseVisualStyleBackColor = True
        '
        'Label_Split
        '
        Me.Label_Split.AutoSize = True
        Me.Label_Split.Location = New System.Drawing.Point(31, 114)
        Me.Label_Split.Name = "Label_Split"
        Me.Label_Split.Size = New System.Drawing.Size(81, 13)
        Me.Label_Split.TabIndex = 7
        Me.Label_Split.Text = "Other character"
        '
        'CheckBox_Pipe
        '
        Me.CheckBox_Pipe.AutoSize = True
        Me.CheckBox_Pipe.Location = New System.Drawing.Point(6, 33)
        Me.CheckBox_Pipe.Name = "CheckBox_Pipe"
        Me.CheckBox_Pipe.Size = New System.Drawing.Size(47, 17)
        Me.CheckBox_Pipe.TabIndex = 6
        Me.CheckBox_Pipe.Text = "Pipe"
        Me.CheckBox_Pipe.UseVisualStyleBackColor = True
        '
        'CheckBox_Comma
        '
        Me.CheckBox_Comma.AutoSize = True
        Me.CheckBox_Comma.Location = New System.Drawing.Point(6, 18)
        Me.CheckBox_Comma.Name = "CheckBox_Comma"
        Me.CheckBox_Comma.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox_Comma.TabIndex = 5
        Me.CheckBox_Comma.Text = "Comma"
        Me.CheckBox_Comma.UseVisualStyleBackColor = True
        '
        'TextBox_Split_Char
        '
        Me.TextBox_Split_Char.Location = New System.Drawing.Point(6, 110)
        Me.TextBox_Split_Char.MaxLength = 1
        Me.TextBox_Split_Char.Name = "TextBox_Split_Char"
        Me.TextBox_Split_Char.Size = New System.Drawing.Size(19, 20)
        Me.TextBox_Split_Char.TabIndex = 3
        '
        'CheckBox_Tab
        '
        Me.CheckBox_Tab.AutoSize = True
        Me.CheckBox_Tab.Location = New System.Drawing.Point(6, 49)
        Me.CheckBox_Tab.Name = "CheckBox_Tab"
        Me.CheckBox_Tab.Size = New System.Drawing.Size(45, 17)
        Me.CheckBox_Tab.TabIndex = 2
        Me.CheckBox_Tab.Text = "Tab"
        Me.CheckBox_Tab.UseVisualStyleBackColor = True
        '
        'GroupBox_Filter_TrimPad
        '
        Me.GroupBox_Filter_TrimPad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Filter_TrimPad.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.ComboBox_CountDataBy)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Button_Filter_Column)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_CountData)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.TextBox_Pad_Char)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_IncludeLineNumbers)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_FilterColTotalValue)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_FilterColTotal)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.ComboBox_Trim)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.NumericUpDown_Trim)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_Filter_Pad_Columns)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Filter_Pad)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_Filter_Or2)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_Filter_Column3)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.TextBox_Column3)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_Filter_Column2)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_Filter_Column1)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_Filter_Or1)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.TextBox_Column2)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.TextBox_Column1)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.TextBox_Append_Right)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Append_Right)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Hyphenate)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.TextBox_Append_Left)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Trim)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Append_Left)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_List_Duplicates)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Remove_Non_Numeric_Chars)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Remove_Non_Matches)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.TextBox_Change_To)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Convert_To_ISBN10)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Convert_To_ISBN13)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Change_To)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.TextBox_Compare_Where_Value)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.ComboBox_Compare_Where)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Compare_Where)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.NumericUpDown_Column_To_Work_On)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.CheckBox_Remove_Duplicates)
        Me.GroupBox_Filter_TrimPad.Controls.Add(Me.Label_Column_To_Work_On)
        Me.GroupBox_Filter_TrimPad.Location = New System.Drawing.Point(594, 3)
        Me.GroupBox_Filter_TrimPad.Name = "GroupBox_Filter_TrimPad"
        Me.GroupBox_Filter_TrimPad.Size = New System.Drawing.Size(172, 487)
        Me.GroupBox_Filter_TrimPad.TabIndex = 59
        Me.GroupBox_Filter_TrimPad.TabStop = False
        Me.GroupBox_Filter_TrimPad.Text = "Filter column"
        '
        'ComboBox_CountDataBy
        '
        Me.ComboBox_CountDataBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CountDataBy.FormattingEnabled = True
        Me.ComboBox_CountDataBy.Items.AddRange(New Object() {"sort by count", "sort by data"})
        Me.ComboBox_CountDataBy.Location = New System.Drawing.Point(85, 405)
        Me.ComboBox_CountDataBy.Name = "ComboBox_CountDataBy"
        Me.ComboBox_CountDataBy.Size = New System.Drawing.Size(84, 21)
        Me.ComboBox_CountDataBy.TabIndex = 91
        Me.ComboBox_CountDataBy.Visible = False
        '
        'Button_Filter_Column
        '
        Me.Button_Filter_Column.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Filter_Column.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Filter_Column.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Filter_Column.Location = New System.Drawing.Point(8, 429)
        Me.Button_Filter_Column.Name = "Button_Filter_Column"
        Me.Button_Filter_Column.Size = New System.Drawing.Size(156, 25)
        Me.Button_Filter_Column.TabIndex = 23
        Me.Button_Filter_Column.Text = "&Filter column"
        Me.Button_Filter_Column.UseVisualStyleBackColor = False
        '
        'CheckBox_CountData
        '
        Me.CheckBox_CountData.AutoSize = True
        Me.CheckBox_CountData.Location = New System.Drawing.Point(5, 409)
        Me.CheckBox_CountData.Name = "CheckBox_CountData"
        Me.CheckBox_CountData.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox_CountData.TabIndex = 90
        Me.CheckBox_CountData.Text = "Count data"
        Me.CheckBox_CountData.UseVisualStyleBackColor = True
        '
        'TextBox_Pad_Char
        '
        Me.TextBox_Pad_Char.Location = New System.Drawing.Point(109, 295)
        Me.TextBox_Pad_Char.MaxLength = 1
        Me.TextBox_Pad_Char.Name = "TextBox_Pad_Char"
        Me.TextBox_Pad_Char.Size = New System.Drawing.Size(18, 20)
        Me.TextBox_Pad_Char.TabIndex = 89
        Me.TextBox_Pad_Char.Visible = False
        '
        'CheckBox_IncludeLineNumbers
        '
        Me.CheckBox_IncludeLineNumbers.AutoSize = True
        Me.CheckBox_IncludeLineNumbers.Location = New System.Drawing.Point(94, 68)
        Me.CheckBox_IncludeLineNumbers.Name = "CheckBox_IncludeLineNumbers"
        Me.CheckBox_IncludeLineNumbers.Size = New System.Drawing.Size(74, 17)
        Me.CheckBox_IncludeLineNumbers.TabIndex = 88
        Me.CheckBox_IncludeLineNumbers.Text = "Line nums"
        Me.CheckBox_IncludeLineNumbers.UseVisualStyleBackColor = True
        Me.CheckBox_IncludeLineNumbers.Visible = False
        '
        'Label_FilterColTotalValue
        '
        Me.Label_FilterColTotalValue.AutoSize = True
        Me.Label_FilterColTotalValue.Location = New System.Drawing.Point(2, 469)
        Me.Label_FilterColTotalValue.Name = "Label_FilterColTotalValue"
        Me.Label_FilterColTotalValue.Size = New System.Drawing.Size(13, 13)
        Me.Label_FilterColTotalValue.TabIndex = 87
        Me.Label_FilterColTotalValue.Text = "0"
        Me.Label_FilterColTotalValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_FilterColTotal
        '
        Me.Label_FilterColTotal.AutoSize = True
        Me.Label_FilterColTotal.Location = New System.Drawing.Point(2, 455)
        Me.Label_FilterColTotal.Name = "Label_FilterColTotal"
        Me.Label_FilterColTotal.Size = New System.Drawing.Size(97, 13)
        Me.Label_FilterColTotal.TabIndex = 86
        Me.Label_FilterColTotal.Text = "Total column value"
        '
        'ComboBox_Trim
        '
        Me.ComboBox_Trim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Trim.FormattingEnabled = True
        Me.ComboBox_Trim.Items.AddRange(New Object() {"Left", "Right", "Keep L", "Keep R"})
        Me.ComboBox_Trim.Location = New System.Drawing.Point(47, 295)
        Me.ComboBox_Trim.Name = "ComboBox_Trim"
        Me.ComboBox_Trim.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox_Trim.TabIndex = 70
        Me.ComboBox_Trim.Visible = False
        '
        'NumericUpDown_Trim
        '
        Me.NumericUpDown_Trim.Location = New System.Drawing.Point(130, 295)
        Me.NumericUpDown_Trim.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown_Trim.Name = "NumericUpDown_Trim"
        Me.NumericUpDown_Trim.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown_Trim.TabIndex = 71
        Me.NumericUpDown_Trim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Trim.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Trim.Visible = False
        '
        'Label_Filter_Pad_Columns
        '
        Me.Label_Filter_Pad_Columns.AutoSize = True
        Me.Label_Filter_Pad_Columns.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Filter_Pad_Columns.Location = New System.Drawing.Point(65, 281)
        Me.Label_Filter_Pad_Columns.Name = "Label_Filter_Pad_Columns"
        Me.Label_Filter_Pad_Columns.Size = New System.Drawing.Size(100, 12)
        Me.Label_Filter_Pad_Columns.TabIndex = 85
        Me.Label_Filter_Pad_Columns.Text = "Set column width to"
        Me.Label_Filter_Pad_Columns.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label_Filter_Pad_Columns.Visible = False
        '
        'CheckBox_Filter_Pad
        '
        Me.CheckBox_Filter_Pad.AutoSize = True
        Me.CheckBox_Filter_Pad.Location = New System.Drawing.Point(5, 299)
        Me.CheckBox_Filter_Pad.Name = "CheckBox_Filter_Pad"
        Me.CheckBox_Filter_Pad.Size = New System.Drawing.Size(45, 17)
        Me.CheckBox_Filter_Pad.TabIndex = 84
        Me.CheckBox_Filter_Pad.Text = "Pad"
        Me.CheckBox_Filter_Pad.UseVisualStyleBackColor = True
        '
        'Label_Filter_Or2
        '
        Me.Label_Filter_Or2.AutoSize = True
        Me.Label_Filter_Or2.Location = New System.Drawing.Point(4, 247)
        Me.Label_Filter_Or2.Name = "Label_Filter_Or2"
        Me.Label_Filter_Or2.Size = New System.Drawing.Size(56, 13)
        Me.Label_Filter_Or2.TabIndex = 83
        Me.Label_Filter_Or2.Text = "Or a value"
        Me.Label_Filter_Or2.Visible = False
        '
        'Label_Filter_Column3
        '
        Me.Label_Filter_Column3.AutoSize = True
        Me.Label_Filter_Column3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Filter_Column3.Location = New System.Drawing.Point(3, 225)
        Me.Label_Filter_Column3.Name = "Label_Filter_Column3"
        Me.Label_Filter_Column3.Size = New System.Drawing.Size(80, 13)
        Me.Label_Filter_Column3.TabIndex = 82
        Me.Label_Filter_Column3.Text = "Column number"
        Me.Label_Filter_Column3.Visible = False
        '
        'TextBox_Column3
        '
        Me.TextBox_Column3.Location = New System.Drawing.Point(85, 219)
        Me.TextBox_Column3.Name = "TextBox_Column3"
        Me.TextBox_Column3.Size = New System.Drawing.Size(29, 20)
        Me.TextBox_Column3.TabIndex = 81
        Me.TextBox_Column3.Visible = False
        '
        'Label_Filter_Column2
        '
        Me.Label_Filter_Column2.AutoSize = True
        Me.Label_Filter_Column2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Filter_Column2.Location = New System.Drawing.Point(3, 161)
        Me.Label_Filter_Column2.Name = "Label_Filter_Column2"
        Me.Label_Filter_Column2.Size = New System.Drawing.Size(80, 13)
        Me.Label_Filter_Column2.TabIndex = 80
        Me.Label_Filter_Column2.Text = "Column number"
        Me.Label_Filter_Column2.Visible = False
        '
        'Label_Filter_Column1
        '
        Me.Label_Filter_Column1.AutoSize = True
        Me.Label_Filter_Column1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Filter_Column1.Location = New System.Drawing.Point(2, 112)
        Me.Label_Filter_Column1.Name = "Label_Filter_Column1"
        Me.Label_Filter_Column1.Size = New System.Drawing.Size(80, 13)
        Me.Label_Filter_Column1.TabIndex = 79
        Me.Label_Filter_Column1.Text = "Column number"
        Me.Label_Filter_Column1.Visible = False
        '
        'Label_Filter_Or1
        '
        Me.Label_Filter_Or1.AutoSize = True
        Me.Label_Filter_Or1.Location = New System.Drawing.Point(4, 183)
        Me.Label_Filter_Or1.Name = "Label_Filter_Or1"
        Me.Label_Filter_Or1.Size = New System.Drawing.Size(56, 13)
        Me.Label_Filter_Or1.TabIndex = 71
        Me.Label_Filter_Or1.Text = "Or a value"
        Me.Label_Filter_Or1.Visible = False
        '
        'TextBox_Column2
        '
        Me.TextBox_Column2.Location = New System.Drawing.Point(85, 156)
        Me.TextBox_Column2.Name = "TextBox_Column2"
        Me.TextBox_Column2.Size = New System.Drawing.Size(29, 20)
        Me.TextBox_Column2.TabIndex = 78
        Me.TextBox_Column2.Visible = False
        '
        'TextBox_Column1
        '
        Me.TextBox_Column1.Location = New System.Drawing.Point(85, 108)
        Me.TextBox_Column1.Name = "TextBox_Column1"
        Me.TextBox_Column1.Size = New System.Drawing.Size(29, 20)
        Me.TextBox_Column1.TabIndex = 77
        Me.TextBox_Column1.Visible = False
        '
        'TextBox_Append_Right
        '
        Me.TextBox_Append_Right.Location = New System.Drawing.Point(101, 352)
        Me.TextBox_Append_Right.Name = "TextBox_Append_Right"
        Me.TextBox_Append_Right.Size = New System.Drawing.Size(66, 20)
        Me.TextBox_Append_Right.TabIndex = 76
        Me.TextBox_Append_Right.Visible = False
        '
        'CheckBox_Append_Right
        '
        Me.CheckBox_Append_Right.AutoSize = True
        Me.CheckBox_Append_Right.Location = New System.Drawing.Point(5, 354)
        Me.CheckBox_Append_Right.Name = "CheckBox_Append_Right"
        Me.CheckBox_Append_Right.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox_Append_Right.TabIndex = 75
        Me.CheckBox_Append_Right.Text = "Append Right"
        Me.CheckBox_Append_Right.UseVisualStyleBackColor = True
        '
        'CheckBox_Hyphenate
        '
        Me.CheckBox_Hyphenate.AutoSize = True
        Me.CheckBox_Hyphenate.Location = New System.Drawing.Point(120, 373)
        Me.CheckBox_Hyphenate.Name = "CheckBox_Hyphenate"
        Me.CheckBox_Hyphenate.Size = New System.Drawing.Size(46, 17)
        Me.CheckBox_Hyphenate.TabIndex = 72
        Me.CheckBox_Hyphenate.Text = "inc -"
        Me.CheckBox_Hyphenate.UseVisualStyleBackColor = True
        Me.CheckBox_Hyphenate.Visible = False
        '
        'TextBox_Append_Left
        '
        Me.TextBox_Append_Left.Location = New System.Drawing.Point(101, 331)
        Me.TextBox_Append_Left.Name = "TextBox_Append_Left"
        Me.TextBox_Append_Left.Size = New System.Drawing.Size(66, 20)
        Me.TextBox_Append_Left.TabIndex = 74
        Me.TextBox_Append_Left.Visible = False
        '
        'CheckBox_Trim
        '
        Me.CheckBox_Trim.AutoSize = True
        Me.CheckBox_Trim.Location = New System.Drawing.Point(5, 282)
        Me.CheckBox_Trim.Name = "CheckBox_Trim"
        Me.CheckBox_Trim.Size = New System.Drawing.Size(46, 17)
        Me.CheckBox_Trim.TabIndex = 69
        Me.CheckBox_Trim.Text = "Trim"
        Me.CheckBox_Trim.UseVisualStyleBackColor = True
        '
        'CheckBox_Append_Left
        '
        Me.CheckBox_Append_Left.AutoSize = True
        Me.CheckBox_Append_Left.Location = New System.Drawing.Point(5, 335)
        Me.CheckBox_Append_Left.Name = "CheckBox_Append_Left"
        Me.CheckBox_Append_Left.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox_Append_Left.TabIndex = 73
        Me.CheckBox_Append_Left.Text = "Append Left"
        Me.CheckBox_Append_Left.UseVisualStyleBackColor = True
        '
        'CheckBox_List_Duplicates
        '
        Me.CheckBox_List_Duplicates.AutoSize = True
        Me.CheckBox_List_Duplicates.Location = New System.Drawing.Point(5, 67)
        Me.CheckBox_List_Duplicates.Name = "CheckBox_List_Duplicates"
        Me.CheckBox_List_Duplicates.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox_List_Duplicates.TabIndex = 68
        Me.CheckBox_List_Duplicates.Text = "List duplicates"
        Me.CheckBox_List_Duplicates.UseVisualStyleBackColor = True
        Me.CheckBox_List_Duplicates.Visible = False
        '
        'CheckBox_Remove_Non_Numeric_Chars
        '
        Me.CheckBox_Remove_Non_Numeric_Chars.AutoSize = True
        Me.CheckBox_Remove_Non_Numeric_Chars.Location = New System.Drawing.Point(5, 316)
        Me.CheckBox_Remove_Non_Numeric_Chars.Name = "CheckBox_Remove_Non_Numeric_Chars"
        Me.CheckBox_Remove_Non_Numeric_Chars.Size = New System.Drawing.Size(156, 17)
        Me.CheckBox_Remove_Non_Numeric_Chars.TabIndex = 67
        Me.CheckBox_Remove_Non_Numeric_Chars.Text = "Remove non numeric chars"
        Me.CheckBox_Remove_Non_Numeric_Chars.UseVisualStyleBackColor = True
        '
        'CheckBox_Remove_Non_Matches
        '
        Me.CheckBox_Remove_Non_Matches.AutoSize = True
        Me.CheckBox_Remove_Non_Matches.Location = New System.Drawing.Point(5, 264)
        Me.CheckBox_Remove_Non_Matches.Name = "CheckBox_Remove_Non_Matches"
        Me.CheckBox_Remove_Non_Matches.Size = New System.Drawing.Size(130, 17)
        Me.CheckBox_Remove_Non_Matches.TabIndex = 64
        Me.CheckBox_Remove_Non_Matches.Text = "Remove non matches"
        Me.CheckBox_Remove_Non_Matches.UseVisualStyleBackColor = True
        '
        'TextBox_Change_To
        '
        Me.TextBox_Change_To.Location = New System.Drawing.Point(85, 242)
        Me.TextBox_Change_To.Name = "TextBox_Change_To"
        Me.TextBox_Change_To.Size = New System.Drawing.Size(83, 20)
        Me.TextBox_Change_To.TabIndex = 63
        Me.TextBox_Change_To.Visible = False
        '
        'CheckBox_Convert_To_ISBN10
        '
        Me.CheckBox_Convert_To_ISBN10.AutoSize = True
        Me.CheckBox_Convert_To_ISBN10.Location = New System.Drawing.Point(5, 390)
        Me.CheckBox_Convert_To_ISBN10.Name = "CheckBox_Convert_To_ISBN10"
        Me.CheckBox_Convert_To_ISBN10.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_Convert_To_ISBN10.TabIndex = 66
        Me.CheckBox_Convert_To_ISBN10.Text = "Convert to ISBN10"
        Me.CheckBox_Convert_To_ISBN10.UseVisualStyleBackColor = True
        '
        'CheckBox_Convert_To_ISBN13
        '
        Me.CheckBox_Convert_To_ISBN13.AutoSize = True
        Me.CheckBox_Convert_To_ISBN13.Location = New System.Drawing.Point(5, 373)
        Me.CheckBox_Convert_To_ISBN13.Name = "CheckBox_Convert_To_ISBN13"
        Me.CheckBox_Convert_To_ISBN13.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_Convert_To_ISBN13.TabIndex = 65
        Me.CheckBox_Convert_To_ISBN13.Text = "Convert to ISBN13"
        Me.CheckBox_Convert_To_ISBN13.UseVisualStyleBackColor = True
        '
        'CheckBox_Change_To
        '
        Me.CheckBox_Change_To.AutoSize = True
        Me.CheckBox_Change_To.Location = New System.Drawing.Point(5, 203)
        Me.CheckBox_Change_To.Name = "CheckBox_Change_To"
        Me.CheckBox_Change_To.Size = New System.Drawing.Size(75, 17)
        Me.CheckBox_Change_To.TabIndex = 62
        Me.CheckBox_Change_To.Text = "Change to"
        Me.CheckBox_Change_To.UseVisualStyleBackColor = True
        '
        'TextBox_Compare_Where_Value
        '
        Me.TextBox_Compare_Where_Value.Location = New System.Drawing.Point(85, 180)
        Me.TextBox_Compare_Where_Value.Name = "TextBox_Compare_Where_Value"
        Me.TextBox_Compare_Where_Value.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_Compare_Where_Value.TabIndex = 61
        Me.TextBox_Compare_Where_Value.Visible = False
        '
        'ComboBox_Compare_Where
        '
        Me.ComboBox_Compare_Where.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Compare_Where.FormattingEnabled = True
        Me.ComboBox_Compare_Where.Items.AddRange(New Object() {"=", ">", "<", "<>", ">=", "<=", "Begins", "Contains", "Replace"})
        Me.ComboBox_Compare_Where.Location = New System.Drawing.Point(85, 132)
        Me.ComboBox_Compare_Where.Name = "ComboBox_Compare_Where"
        Me.ComboBox_Compare_Where.Size = New System.Drawing.Size(82, 21)
        Me.ComboBox_Compare_Where.TabIndex = 60
        Me.ComboBox_Compare_Where.Visible = False
        '
        'CheckBox_Compare_Where
        '
        Me.CheckBox_Compare_Where.AutoSize = True
        Me.CheckBox_Compare_Where.Location = New System.Drawing.Point(5, 90)
        Me.CheckBox_Compare_Where.Name = "CheckBox_Compare_Where"
        Me.CheckBox_Compare_Where.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox_Compare_Where.TabIndex = 59
        Me.CheckBox_Compare_Where.Text = "Where value"
        Me.CheckBox_Compare_Where.UseVisualStyleBackColor = True
        '
        'NumericUpDown_Column_To_Work_On
        '
        Me.NumericUpDown_Column_To_Work_On.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Column_To_Work_On.Location = New System.Drawing.Point(120, 15)
        Me.NumericUpDown_Column_To_Work_On.Name = "NumericUpDown_Column_To_Work_On"
        Me.NumericUpDown_Column_To_Work_On.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown_Column_To_Work_On.TabIndex = 43
        '
        'CheckBox_Remove_Duplicates
        '
        Me.CheckBox_Remove_Duplicates.AutoSize = True
        Me.CheckBox_Remove_Duplicates.Location = New System.Drawing.Point(5, 47)
        Me.CheckBox_Remove_Duplicates.Name = "CheckBox_Remove_Duplicates"
        Me.CheckBox_Remove_Duplicates.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox_Remove_Duplicates.TabIndex = 58
        Me.CheckBox_Remove_Duplicates.Text = "Remove duplicates"
    End Sub

End Class
