Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.TabPage5.Controls.Add(Me.Label_FTP_URL)
        Me.TabPage5.Controls.Add(Me.TextBox_FTP_Password)
        Me.TabPage5.Controls.Add(Me.TextBox_FTP_User)
        Me.TabPage5.Controls.Add(Me.TextBox_FTP_URL)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(777, 518)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "FTP"
        '
        'LabelFTP_Required_Associated_File_1
        '
        Me.LabelFTP_Required_Associated_File_1.AutoSize = True
        Me.LabelFTP_Required_Associated_File_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFTP_Required_Associated_File_1.Location = New System.Drawing.Point(16, 184)
        Me.LabelFTP_Required_Associated_File_1.Name = "LabelFTP_Required_Associated_File_1"
        Me.LabelFTP_Required_Associated_File_1.Size = New System.Drawing.Size(104, 13)
        Me.LabelFTP_Required_Associated_File_1.TabIndex = 84
        Me.LabelFTP_Required_Associated_File_1.Text = "Note: Case sensitive"
        '
        'Button_FTP_Populate_Fields
        '
        Me.Button_FTP_Populate_Fields.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FTP_Populate_Fields.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_FTP_Populate_Fields.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FTP_Populate_Fields.Location = New System.Drawing.Point(548, 470)
        Me.Button_FTP_Populate_Fields.Name = "Button_FTP_Populate_Fields"
        Me.Button_FTP_Populate_Fields.Size = New System.Drawing.Size(103, 20)
        Me.Button_FTP_Populate_Fields.TabIndex = 83
        Me.Button_FTP_Populate_Fields.Text = "Populate fields"
        Me.Button_FTP_Populate_Fields.UseVisualStyleBackColor = False
        Me.Button_FTP_Populate_Fields.Visible = False
        '
        'Button_FTP_Upload_Test
        '
        Me.Button_FTP_Upload_Test.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FTP_Upload_Test.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_FTP_Upload_Test.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FTP_Upload_Test.Location = New System.Drawing.Point(331, 470)
        Me.Button_FTP_Upload_Test.Name = "Button_FTP_Upload_Test"
        Me.Button_FTP_Upload_Test.Size = New System.Drawing.Size(105, 20)
        Me.Button_FTP_Upload_Test.TabIndex = 82
        Me.Button_FTP_Upload_Test.Text = "Upload test"
        Me.Button_FTP_Upload_Test.UseVisualStyleBackColor = False
        Me.Button_FTP_Upload_Test.Visible = False
        '
        'Label_FTP_Local_File
        '
        Me.Label_FTP_Local_File.AutoSize = True
        Me.Label_FTP_Local_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FTP_Local_File.Location = New System.Drawing.Point(15, 144)
        Me.Label_FTP_Local_File.Name = "Label_FTP_Local_File"
        Me.Label_FTP_Local_File.Size = New System.Drawing.Size(94, 13)
        Me.Label_FTP_Local_File.TabIndex = 81
        Me.Label_FTP_Local_File.Text = "Local path and file"
        '
        'Button_FTP_Download_Upload
        '
        Me.Button_FTP_Download_Upload.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_FTP_Download_Upload.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FTP_Download_Upload.Location = New System.Drawing.Point(511, 67)
        Me.Button_FTP_Download_Upload.Name = "Button_FTP_Download_Upload"
        Me.Button_FTP_Download_Upload.Size = New System.Drawing.Size(165, 20)
        Me.Button_FTP_Download_Upload.TabIndex = 80
        Me.Button_FTP_Download_Upload.Text = "Data direction = Download"
        Me.Button_FTP_Download_Upload.UseVisualStyleBackColor = False
        '
        'ComboBox_FTP_File
        '
        Me.ComboBox_FTP_File.AllowDrop = True
        Me.ComboBox_FTP_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_FTP_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_FTP_File.FormattingEnabled = True
        Me.ComboBox_FTP_File.Location = New System.Drawing.Point(138, 91)
        Me.ComboBox_FTP_File.MaxDropDownItems = 20
        Me.ComboBox_FTP_File.Name = "ComboBox_FTP_File"
        Me.ComboBox_FTP_File.Size = New System.Drawing.Size(539, 21)
        Me.ComboBox_FTP_File.TabIndex = 79
        '
        'ComboBox_FTP_Required_Associated_File
        '
        Me.ComboBox_FTP_Required_Associated_File.AllowDrop = True
        Me.ComboBox_FTP_Required_Associated_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_FTP_Required_Associated_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_FTP_Required_Associated_File.FormattingEnabled = True
        Me.ComboBox_FTP_Required_Associated_File.Location = New System.Drawing.Point(138, 168)
        Me.ComboBox_FTP_Required_Associated_File.MaxDropDownItems = 20
        Me.ComboBox_FTP_Required_Associated_File.Name = "ComboBox_FTP_Required_Associated_File"
        Me.ComboBox_FTP_Required_Associated_File.Size = New System.Drawing.Size(539, 21)
        Me.ComboBox_FTP_Required_Associated_File.TabIndex = 78
        '
        'Label_FTP_Required_Associated_File
        '
        Me.Label_FTP_Required_Associated_File.AutoSize = True
        Me.Label_FTP_Required_Associated_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FTP_Required_Associated_File.Location = New System.Drawing.Point(16, 172)
        Me.Label_FTP_Required_Associated_File.Name = "Label_FTP_Required_Associated_File"
        Me.Label_FTP_Required_Associated_File.Size = New System.Drawing.Size(120, 13)
        Me.Label_FTP_Required_Associated_File.TabIndex = 77
        Me.Label_FTP_Required_Associated_File.Text = "Required associated file"
        '
        'Label_FTP_Process
        '
        Me.Label_FTP_Process.AutoSize = True
        Me.Label_FTP_Process.Location = New System.Drawing.Point(17, 585)
        Me.Label_FTP_Process.Name = "Label_FTP_Process"
        Me.Label_FTP_Process.Size = New System.Drawing.Size(0, 13)
        Me.Label_FTP_Process.TabIndex = 56
        '
        'Button_FTP_Connect
        '
        Me.Button_FTP_Connect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FTP_Connect.BackColor = System.Drawing.Color.LightGreen
        Me.Button_FTP_Connect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FTP_Connect.Location = New System.Drawing.Point(655, 465)
        Me.Button_FTP_Connect.Name = "Button_FTP_Connect"
        Me.Button_FTP_Connect.Size = New System.Drawing.Size(105, 25)
        Me.Button_FTP_Connect.TabIndex = 0
        Me.Button_FTP_Connect.Text = "Connect"
        Me.Button_FTP_Connect.UseVisualStyleBackColor = False
        '
        'TextBox_FTP_Working
        '
        Me.TextBox_FTP_Working.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_FTP_Working.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextBox_FTP_Working.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_FTP_Working.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_FTP_Working.ForeColor = System.Drawing.Color.Red
        Me.TextBox_FTP_Working.Location = New System.Drawing.Point(612, 484)
        Me.TextBox_FTP_Working.Name = "TextBox_FTP_Working"
        Me.TextBox_FTP_Working.Size = New System.Drawing.Size(150, 31)
        Me.TextBox_FTP_Working.TabIndex = 55
        Me.TextBox_FTP_Working.Text = "Working..."
        Me.TextBox_FTP_Working.Visible = False
        '
        'ComboBox_Copy_FTP_File_To
        '
        Me.ComboBox_Copy_FTP_File_To.AllowDrop = True
        Me.ComboBox_Copy_FTP_File_To.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Copy_FTP_File_To.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Copy_FTP_File_To.FormattingEnabled = True
        Me.ComboBox_Copy_FTP_File_To.Location = New System.Drawing.Point(138, 141)
        Me.ComboBox_Copy_FTP_File_To.MaxDropDownItems = 20
        Me.ComboBox_Copy_FTP_File_To.Name = "ComboBox_Copy_FTP_File_To"
        Me.ComboBox_Copy_FTP_File_To.Size = New System.Drawing.Size(538, 21)
        Me.ComboBox_Copy_FTP_File_To.TabIndex = 28
        '
        'ComboBox_FTP_File_List
        '
        Me.ComboBox_FTP_File_List.AllowDrop = True
        Me.ComboBox_FTP_File_List.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_FTP_File_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_FTP_File_List.FormattingEnabled = True
        Me.ComboBox_FTP_File_List.Location = New System.Drawing.Point(138, 240)
        Me.ComboBox_FTP_File_List.MaxDropDownItems = 20
        Me.ComboBox_FTP_File_List.Name = "ComboBox_FTP_File_List"
        Me.ComboBox_FTP_File_List.Size = New System.Drawing.Size(538, 21)
        Me.ComboBox_FTP_File_List.TabIndex = 27
        Me.ComboBox_FTP_File_List.Visible = False
        '
        'GroupBox_FTP_Log_File
        '
        Me.GroupBox_FTP_Log_File.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_FTP_Log_File.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.GroupBox_FTP_Connection)
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.CheckBox_FTP_Output_to_file_append)
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.CheckBox_FTP_Log_File)
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.ComboBox_FTP_Output_to_file)
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.Label_FTP_Output_Message)
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.Label5)
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.TextBox_FTP_Message)
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.ListBox_FTP_Message_Options)
        Me.GroupBox_FTP_Log_File.Controls.Add(Me.Label_FTP_Output_to_file)
        Me.GroupBox_FTP_Log_File.Location = New System.Drawing.Point(8, 265)
        Me.GroupBox_FTP_Log_File.Name = "GroupBox_FTP_Log_File"
        Me.GroupBox_FTP_Log_File.Size = New System.Drawing.Size(752, 199)
        Me.GroupBox_FTP_Log_File.TabIndex = 26
        Me.GroupBox_FTP_Log_File.TabStop = False
        Me.GroupBox_FTP_Log_File.Text = "FTP log file"
        '
        'GroupBox_FTP_Connection
        '
        Me.GroupBox_FTP_Connection.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_FTP_Connection.Controls.Add(Me.TextBox_FTP_Single_Connection_Log)
        Me.GroupBox_FTP_Connection.Controls.Add(Me.CheckBox_FTP_Log_Connection_Transaction)
        Me.GroupBox_FTP_Connection.Controls.Add(Me.TextBox_FTP_Connection_Log)
        Me.GroupBox_FTP_Connection.Location = New System.Drawing.Point(533, 17)
        Me.GroupBox_FTP_Connection.Name = "GroupBox_FTP_Connection"
        Me.GroupBox_FTP_Connection.Size = New System.Drawing.Size(213, 174)
        Me.GroupBox_FTP_Connection.TabIndex = 85
        Me.GroupBox_FTP_Connection.TabStop = False
        Me.GroupBox_FTP_Connection.Text = "FTP connection"
        '
        'TextBox_FTP_Single_Connection_Log
        '
        Me.TextBox_FTP_Single_Connection_Log.AllowDrop = True
        Me.TextBox_FTP_Single_Connection_Log.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_FTP_Single_Connection_Log.BackColor = System.Drawing.Color.Black
        Me.TextBox_FTP_Single_Connection_Log.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_FTP_Single_Connection_Log.ForeColor = System.Drawing.Color.Chartreuse
        Me.TextBox_FTP_Single_Connection_Log.Location = New System.Drawing.Point(114, 13)
        Me.TextBox_FTP_Single_Connection_Log.Multiline = True
        Me.TextBox_FTP_Single_Connection_Log.Name = "TextBox_FTP_Single_Connection_Log"
        Me.TextBox_FTP_Single_Connection_Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_FTP_Single_Connection_Log.Size = New System.Drawing.Size(93, 21)
        Me.TextBox_FTP_Single_Connection_Log.TabIndex = 85
        Me.TextBox_FTP_Single_Connection_Log.Visible = False
        '
        'CheckBox_FTP_Log_Connection_Transaction
        '
        Me.CheckBox_FTP_Log_Connection_Transaction.AutoSize = True
        Me.CheckBox_FTP_Log_Connection_Transaction.Location = New System.Drawing.Point(7, 20)
        Me.CheckBox_FTP_Log_Connection_Transaction.Name = "CheckBox_FTP_Log_Connection_Transaction"
        Me.CheckBox_FTP_Log_Connection_Transaction.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_FTP_Log_Connection_Transaction.TabIndex = 84
        Me.CheckBox_FTP_Log_Connection_Transaction.Text = "Add to log file"
        Me.CheckBox_FTP_Log_Connection_Transaction.UseVisualStyleBackColor = True
        '
        'TextBox_FTP_Connection_Log
        '
        Me.TextBox_FTP_Connection_Log.AllowDrop = True
        Me.TextBox_FTP_Connection_Log.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_FTP_Connection_Log.BackColor = System.Drawing.Color.Black
        Me.TextBox_FTP_Connection_Log.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_FTP_Connection_Log.ForeColor = System.Drawing.Color.Chartreuse
        Me.TextBox_FTP_Connection_Log.Location = New System.Drawing.Point(7, 43)
        Me.TextBox_FTP_Connection_Log.Multiline = True
        Me.TextBox_FTP_Connection_Log.Name = "TextBox_FTP_Connection_Log"
        Me.TextBox_FTP_Connection_Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_FTP_Connection_Log.Size = New System.Drawing.Size(200, 125)
        Me.TextBox_FTP_Connection_Log.TabIndex = 83
        '
        'CheckBox_FTP_Output_to_file_append
        '
        Me.CheckBox_FTP_Output_to_file_append.AutoSize = True
        Me.CheckBox_FTP_Output_to_file_append.Location = New System.Drawing.Point(244, 59)
        Me.CheckBox_FTP_Output_to_file_append.Name = "CheckBox_FTP_Output_to_file_append"
        Me.CheckBox_FTP_Output_to_file_append.Size = New System.Drawing.Size(161, 17)
        Me.CheckBox_FTP_Output_to_file_append.TabIndex = 82
        Me.CheckBox_FTP_Output_to_file_append.Text = "Append to an existing log file"
        Me.CheckBox_FTP_Output_to_file_append.UseVisualStyleBackColor = True
        '
        'CheckBox_FTP_Log_File
        '
        Me.CheckBox_FTP_Log_File.AutoSize = True
        Me.CheckBox_FTP_Log_File.Location = New System.Drawing.Point(22, 17)
        Me.CheckBox_FTP_Log_File.Name = "CheckBox_FTP_Log_File"
        Me.CheckBox_FTP_Log_File.Size = New System.Drawing.Size(404, 17)
        Me.CheckBox_FTP_Log_File.TabIndex = 81
        Me.CheckBox_FTP_Log_File.Text = "Create log file if the 'Minimum file byte size' or 'Required associated file' is not met"
        Me.CheckBox_FTP_Log_File.UseVisualStyleBackColor = True
        '
        'ComboBox_FTP_Output_to_file
        '
        Me.ComboBox_FTP_Output_to_file.AllowDrop = True
        Me.ComboBox_FTP_Output_to_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_FTP_Output_to_file.FormattingEnabled = True
        Me.ComboBox_FTP_Output_to_file.Location = New System.Drawing.Point(244, 35)
        Me.ComboBox_FTP_Output_to_file.Name = "ComboBox_FTP_Output_to_file"
        Me.ComboBox_FTP_Output_to_file.Size = New System.Drawing.Size(286, 21)
        Me.ComboBox_FTP_Output_to_file.TabIndex = 28
        '
        'Label_FTP_Output_Message
        '
        Me.Label_FTP_Output_Message.AutoSize = True
        Me.Label_FTP_Output_Message.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FTP_Output_Message.Location = New System.Drawing.Point(19, 72)
        Me.Label_FTP_Output_Message.Name = "Label_FTP_Output_Message"
        Me.Label_FTP_Output_Message.Size = New System.Drawing.Size(121, 13)
        Me.Label_FTP_Output_Message.TabIndex = 16
        Me.Label_FTP_Output_Message.Text = "Output message options"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(192, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Message"
        '
        'TextBox_FTP_Message
        '
        Me.TextBox_FTP_Message.AllowDrop = True
        Me.TextBox_FTP_Message.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_FTP_Message.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_FTP_Message.Location = New System.Drawing.Point(244, 84)
        Me.TextBox_FTP_Message.Multiline = True
        Me.TextBox_FTP_Message.Name = "TextBox_FTP_Message"
        Me.TextBox_FTP_Message.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_FTP_Message.Size = New System.Drawing.Size(286, 106)
        Me.TextBox_FTP_Message.TabIndex = 15
        '
        'ListBox_FTP_Message_Options
        '
        Me.ListBox_FTP_Message_Options.FormattingEnabled = True
        Me.ListBox_FTP_Message_Options.Items.AddRange(New Object() {"<Download/Upload>", "<RemotePathAndFile>", "<LocalPathAndFile>", "<RequiredAssociatedFile>", "<FileOlderThanDays>", "<FileOlderThanHours>", "<FileOlderThanMins>", "<DestinationFileName>", "<MinimumSizeBytes>", "<MinimumSizeKb>", "<ActualFileSizeBytes>", "<ActualFileSizeKb>", "%DAY%", "%DD%\%MM%\%YYYY%", "%HH%:%MN%:%SS%", "%DD%", "%MM%", "%YYYY%", "%D%", "%M%", "%YY%", "%HH%", "%MN%", "%SS%", "%H%", "%N%", "%S%"})
        Me.ListBox_FTP_Message_Options.Location = New System.Drawing.Point(19, 88)
        Me.ListBox_FTP_Message_Options.Name = "ListBox_FTP_Message_Options"
        Me.ListBox_FTP_Message_Options.Size = New System.Drawing.Size(161, 108)
        Me.ListBox_FTP_Message_Options.TabIndex = 22
        '
        'Label_FTP_Output_to_file
        '
        Me.Label_FTP_Output_to_file.AutoSize = True
        Me.Label_FTP_Output_to_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FTP_Output_to_file.Location = New System.Drawing.Point(19, 38)
        Me.Label_FTP_Output_to_file.Name = "Label_FTP_Output_to_file"
        Me.Label_FTP_Output_to_file.Size = New System.Drawing.Size(226, 13)
        Me.Label_FTP_Output_to_file.TabIndex = 14
        Me.Label_FTP_Output_to_file.Text = "Output results to log - folder path and file name"
        '
        'Button_FTP_Add_To_List
        '
        Me.Button_FTP_Add_To_List.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_FTP_Add_To_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FTP_Add_To_List.Location = New System.Drawing.Point(137, 195)
        Me.Button_FTP_Add_To_List.Name = "Button_FTP_Add_To_List"
        Me.Button_FTP_Add_To_List.Size = New System.Drawing.Size(141, 20)
        Me.Button_FTP_Add_To_List.TabIndex = 24
        Me.Button_FTP_Add_To_List.Text = "Add to 'FTP Check List'"
        Me.Button_FTP_Add_To_List.UseVisualStyleBackColor = False
        Me.Button_FTP_Add_To_List.Visible = False
        '
        'Button_Download_Test
        '
        Me.Button_Download_Test.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Download_Test.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Download_Test.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Download_Test.Location = New System.Drawing.Point(440, 470)
        Me.Button_Download_Test.Name = "Button_Download_Test"
        Me.Button_Download_Test.Size = New System.Drawing.Size(105, 20)
        Me.Button_Download_Test.TabIndex = 21
        Me.Button_Download_Test.Text = "Download test"
        Me.Button_Download_Test.UseVisualStyleBackColor = False
        Me.Button_Download_Test.Visible = False
        '
        'CheckBox_FTP_Use_List
        '
        Me.CheckBox_FTP_Use_List.AutoSize = True
        Me.CheckBox_FTP_Use_List.Location = New System.Drawing.Point(17, 243)
        Me.CheckBox_FTP_Use_List.Name = "CheckBox_FTP_Use_List"
        Me.CheckBox_FTP_Use_List.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox_FTP_Use_List.TabIndex = 17
        Me.CheckBox_FTP_Use_List.Text = "Use FTP Check List"
        Me.CheckBox_FTP_Use_List.UseVisualStyleBackColor = True
        '
        'Label_FTP_minimum_file_size
        '
        Me.Label_FTP_minimum_file_size.AutoSize = True
        Me.Label_FTP_minimum_file_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FTP_minimum_file_size.Location = New System.Drawing.Point(15, 119)
        Me.Label_FTP_minimum_file_size.Name = "Label_FTP_minimum_file_size"
        Me.Label_FTP_minimum_file_size.Size = New System.Drawing.Size(108, 13)
        Me.Label_FTP_minimum_file_size.TabIndex = 12
        Me.Label_FTP_minimum_file_size.Text = "Minimum file byte size"
        '
        'NumericUpDown_FTP_Minimum_file_size
        '
        Me.NumericUpDown_FTP_Minimum_file_size.Increment = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NumericUpDown_FTP_Minimum_file_size.Location = New System.Drawing.Point(138, 116)
        Me.NumericUpDown_FTP_Minimum_file_size.Maximum = New Decimal(New Integer() {1215752191, 23, 0, 0})
        Me.NumericUpDown_FTP_Minimum_file_size.Name = "NumericUpDown_FTP_Minimum_file_size"
        Me.NumericUpDown_FTP_Minimum_file_size.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_FTP_Minimum_file_size.TabIndex = 11
        '
        'Label_FTP_File_List
        '
        Me.Label_FTP_File_List.AutoSize = True
        Me.Label_FTP_File_List.Location = New System.Drawing.Point(15, 222)
        Me.Label_FTP_File_List.Name = "Label_FTP_File_List"
        Me.Label_FTP_File_List.Size = New System.Drawing.Size(887, 13)
        Me.Label_FTP_File_List.TabIndex = 10
        Me.Label_FTP_File_List.Text = "Optional - File list : file to be formated as a CSV with fields: FTP URL, User,Password, File name, Minimum file size in bytes, Required associated file, Download/Upload, Copy file to location"
        '
        'Label_FTP_File
        '
        Me.Label_FTP_File.AutoSize = True
        Me.Label_FTP_File.Location = New System.Drawing.Point(15, 94)
        Me.Label_FTP_File.Name = "Label_FTP_File"
        Me.Label_FTP_File.Size = New System.Drawing.Size(105, 13)
        Me.Label_FTP_File.TabIndex = 8
        Me.Label_FTP_File.Text = "Remote path and file"
        '
        'Label_FTP_Password
        '
        Me.Label_FTP_Password.AutoSize = True
        Me.Label_FTP_Password.Location = New System.Drawing.Point(15, 70)
        Me.Label_FTP_Password.Name = "Label_FTP_Password"
        Me.Label_FTP_Password.Size = New System.Drawing.Size(53, 13)
        Me.Label_FTP_Password.TabIndex = 7
        Me.Label_FTP_Password.Text = "Password"
        '
        'Label_FTP_User
        '
        Me.Label_FTP_User.AutoSize = True
        Me.Label_FTP_User.Location = New System.Drawing.Point(15, 45)
        Me.Label_FTP_User.Name = "Label_FTP_User"
        Me.Label_FTP_User.Size = New System.Drawing.Size(29, 13)
        Me.Label_FTP_User.TabIndex = 6
        Me.Label_FTP_User.Text = "User"
        '
        'Label_FTP_URL
        '
        Me.Label_FTP_URL.AutoSize = True
        Me.Label_FTP_URL.Location = New System.Drawing.Point(15, 21)
        Me.Label_FTP_URL.Name = "Label_FTP_URL"
        Me.Label_FTP_URL.Size = New System.Drawing.Size(59, 13)
        Me.Label_FTP_URL.TabIndex = 5
        Me.Label_FTP_URL.Text = "FTP server"
        '
        'TextBox_FTP_Password
        '
        Me.TextBox_FTP_Password.Location = New System.Drawing.Point(138, 67)
        Me.TextBox_FTP_Password.Name = "TextBox_FTP_Password"
        Me.TextBox_FTP_Password.Size = New System.Drawing.Size(367, 20)
        Me.TextBox_FTP_Password.TabIndex = 3
        '
        'TextBox_FTP_User
        '
        Me.TextBox_FTP_User.Location = New System.Drawing.Point(138, 42)
        Me.TextBox_FTP_User.Name = "TextBox_FTP_User"
        Me.TextBox_FTP_User.Size = New System.Drawing.Size(367, 20)
        Me.TextBox_FTP_User.TabIndex = 2
        '
        'TextBox_FTP_URL
        '
        Me.TextBox_FTP_URL.Location = New System.Drawing.Point(138, 18)
        Me.TextBox_FTP_URL.Name = "TextBox_FTP_URL"
        Me.TextBox_FTP_URL.Size = New System.Drawing.Size(367, 20)
        Me.TextBox_FTP_URL.TabIndex = 1
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage9.Controls.Add(Me.Button_View_LinesActual)
        Me.TabPage9.Controls.Add(Me.Label_View_ActualCounting)
        Me.TabPage9.Controls.Add(Me.Label_View_LinesActualCount)
        Me.TabPage9.Controls.Add(Me.Label_View_DisplayedLinesCount)
        Me.TabPage9.Controls.Add(Me.Label_View_DisplayedLines)
        Me.TabPage9.Controls.Add(Me.Label_View_LinesGuessCount)
        Me.TabPage9.Controls.Add(Me.Label_View_LinesGuess)
        Me.TabPage9.Controls.Add(Me.CheckBox_ViewAutoPretty)
        Me.TabPage9.Controls.Add(Me.Button_ViewPretty)
        Me.TabPage9.Controls.Add(Me.Button_ViewStart)
        Me.TabPage9.Controls.Add(Me.Button_ViewEnd)
        Me.TabPage9.Controls.Add(Me.Label_Start_Char_Actual_Position)
        Me.TabPage9.Controls.Add(Me.Label_View_Start_Char_Position)
        Me.TabPage9.Controls.Add(Me.NumericUpDown_View_FileToDisplay)
        Me.TabPage9.Controls.Add(Me.Button_ViewPageUp)
        Me.TabPage9.Controls.Add(Me.Button_ViewPageDown)
        Me.TabPage9.Controls.Add(Me.Label_View_Note)
        Me.TabPage9.Controls.Add(Me.Label_View_PercentageToStartViewingFrom2)
        Me.TabPage9.Controls.Add(Me.Label_View_PercentageToStartViewingFrom1)
        Me.TabPage9.Controls.Add(Me.Button_ViewFileToDisplay)
        Me.TabPage9.Controls.Add(Me.ComboBox_View_FileToDisplay)
        Me.TabPage9.Controls.Add(Me.Label1_View_FileToDisplay)
        Me.TabPage9.Controls.Add(Me.RichTextBox_ViewFileToDisplay)
        Me.TabPage9.Controls.Add(Me.Label_View_Position)
        Me.TabPage9.Controls.Add(Me.NumericUpDown_View_Position)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(777, 518)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "View"
        '
        'Button_View_LinesActual
        '
        Me.Button_View_LinesActual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_View_LinesActual.Location = New System.Drawing.Point(498, 492)
        Me.Button_View_LinesActual.Name = "Button_View_LinesActual"
        Me.Button_View_LinesActual.Size = New System.Drawing.Size(117, 23)
        Me.Button_View_LinesActual.TabIndex = 89
        Me.Button_View_LinesActual.Text = "Count file lines"
        Me.Button_View_LinesActual.UseVisualStyleBackColor = True
        '
        'Label_View_ActualCounting
        '
        Me.Label_View_ActualCounting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_View_ActualCounting.AutoSize = True
        Me.Label_View_ActualCounting.BackColor = System.Drawing.Color.Black
        Me.Label_View_ActualCounting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_View_ActualCounting.ForeColor = System.Drawing.Color.Yellow
        Me.Label_View_ActualCounting.Location = New System.Drawing.Point(543, 497)
        Me.Label_View_ActualCounting.Name = "Label_View_ActualCounting"
        Me.Label_View_ActualCounting.Size = New System.Drawing.Size(69, 13)
        Me.Label_View_ActualCounting.TabIndex = 90
        Me.Label_View_ActualCounting.Text = "Counting..."
        '
        'Label_View_LinesActualCount
        '
        Me.Label_View_LinesActualCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_View_LinesActualCount.AutoSize = True
        Me.Label_View_LinesActualCount.Location = New System.Drawing.Point(621, 498)
        Me.Label_View_LinesActualCount.Name = "Label_View_LinesActualCount"
        Me.Label_View_LinesActualCount.Size = New System.Drawing.Size(13, 13)
        Me.Label_View_LinesActualCount.TabIndex = 88
        Me.Label_View_LinesActualCount.Text = "0"
        '
        'Label_View_DisplayedLinesCount
        '
        Me.Label_View_DisplayedLinesCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_View_DisplayedLinesCount.AutoSize = True
        Me.Label_View_DisplayedLinesCount.Location = New System.Drawing.Point(101, 498)
        Me.Label_View_DisplayedLinesCount.Name = "Label_View_DisplayedLinesCount"
        Me.Label_View_DisplayedLinesCount.Size = New System.Drawing.Size(13, 13)
        Me.Label_View_DisplayedLinesCount.TabIndex = 87
        Me.Label_View_DisplayedLinesCount.Text = "0"
        '
        'Label_View_DisplayedLines
        '
        Me.Label_View_DisplayedLines.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_View_DisplayedLines.AutoSize = True
        Me.Label_View_DisplayedLines.Location = New System.Drawing.Point(21, 497)
        Me.Label_View_DisplayedLines.Name = "Label_View_DisplayedLines"
        Me.Label_View_DisplayedLines.Size = New System.Drawing.Size(80, 13)
        Me.Label_View_DisplayedLines.TabIndex = 86
        Me.Label_View_DisplayedLines.Text = "Displayed lines:"
        '
        'Label_View_LinesGuessCount
        '
        Me.Label_View_LinesGuessCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_View_LinesGuessCount.AutoSize = True
        Me.Label_View_LinesGuessCount.Location = New System.Drawing.Point(352, 498)
        Me.Label_View_LinesGuessCount.Name = "Label_View_LinesGuessCount"
        Me.Label_View_LinesGuessCount.Size = New System.Drawing.Size(13, 13)
        Me.Label_View_LinesGuessCount.TabIndex = 84
        Me.Label_View_LinesGuessCount.Text = "0"
        '
        'Label_View_LinesGuess
        '
        Me.Label_View_LinesGuess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_View_LinesGuess.AutoSize = True
        Me.Label_View_LinesGuess.Location = New System.Drawing.Point(261, 497)
        Me.Label_View_LinesGuess.Name = "Label_View_LinesGuess"
        Me.Label_View_LinesGuess.Size = New System.Drawing.Size(92, 13)
        Me.Label_View_LinesGuess.TabIndex = 83
        Me.Label_View_LinesGuess.Text = "File lines estimate:"
        '
        'CheckBox_ViewAutoPretty
        '
        Me.CheckBox_ViewAutoPretty.AutoSize = True
        Me.CheckBox_ViewAutoPretty.Location = New System.Drawing.Point(375, 33)
        Me.CheckBox_ViewAutoPretty.Name = "CheckBox_ViewAutoPretty"
        Me.CheckBox_ViewAutoPretty.Size = New System.Drawing.Size(102, 17)
        Me.CheckBox_ViewAutoPretty.TabIndex = 82
        Me.CheckBox_ViewAutoPretty.Text = "Auto pretty XML"
        Me.CheckBox_ViewAutoPretty.UseVisualStyleBackColor = True
        '
        'Button_ViewPretty
        '
        Me.Button_ViewPretty.Location = New System.Drawing.Point(373, 54)
        Me.Button_ViewPretty.Name = "Button_ViewPretty"
        Me.Button_ViewPretty.Size = New System.Drawing.Size(94, 23)
        Me.Button_ViewPretty.TabIndex = 81
        Me.Button_ViewPretty.Text = "Pretty XML"
        Me.Button_ViewPretty.UseVisualStyleBackColor = True
        '
        'Button_ViewStart
        '
        Me.Button_ViewStart.Location = New System.Drawing.Point(471, 55)
        Me.Button_ViewStart.Name = "Button_ViewStart"
        Me.Button_ViewStart.Size = New System.Drawing.Size(94, 23)
        Me.Button_ViewStart.TabIndex = 80
        Me.Button_ViewStart.Text = "Goto start"
        Me.Button_ViewStart.UseVisualStyleBackColor = True
        '
        'Button_ViewEnd
        '
        Me.Button_ViewEnd.Location = New System.Drawing.Point(571, 55)
        Me.Button_ViewEnd.Name = "Button_ViewEnd"
        Me.Button_ViewEnd.Size = New System.Drawing.Size(94, 23)
        Me.Button_ViewEnd.TabIndex = 79
        Me.Button_ViewEnd.Text = "Goto end"
        Me.Button_ViewEnd.UseVisualStyleBackColor = True
        '
        'Label_Start_Char_Actual_Position
        '
        Me.Label_Start_Char_Actual_Position.AutoSize = True
        Me.Label_Start_Char_Actual_Position.Location = New System.Drawing.Point(146, 65)
        Me.Label_Start_Char_Actual_Position.Name = "Label_Start_Char_Actual_Position"
        Me.Label_Start_Char_Actual_Position.Size = New System.Drawing.Size(13, 13)
        Me.Label_Start_Char_Actual_Position.TabIndex = 75
        Me.Label_Start_Char_Actual_Position.Text = "0"
        '
        'Label_View_Start_Char_Position
        '
        Me.Label_View_Start_Char_Position.AutoSize = True
        Me.Label_View_Start_Char_Position.Location = New System.Drawing.Point(21, 65)
        Me.Label_View_Start_Char_Position.Name = "Label_View_Start_Char_Position"
        Me.Label_View_Start_Char_Position.Size = New System.Drawing.Size(119, 13)
        Me.Label_View_Start_Char_Position.TabIndex = 74
        Me.Label_View_Start_Char_Position.Text = "Start character position:"
        '
        'NumericUpDown_View_FileToDisplay
        '
        Me.NumericUpDown_View_FileToDisplay.DecimalPlaces = 8
        Me.NumericUpDown_View_FileToDisplay.Increment = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumericUpDown_View_FileToDisplay.Location = New System.Drawing.Point(571, 7)
        Me.NumericUpDown_View_FileToDisplay.Name = "NumericUpDown_View_FileToDisplay"
        Me.NumericUpDown_View_FileToDisplay.Size = New System.Drawing.Size(94, 20)
        Me.NumericUpDown_View_FileToDisplay.TabIndex = 67
        '
        'Button_ViewPageUp
        '
        Me.Button_ViewPageUp.Location = New System.Drawing.Point(680, 30)
        Me.Button_ViewPageUp.Name = "Button_ViewPageUp"
        Me.Button_ViewPageUp.Size = New System.Drawing.Size(75, 23)
        Me.Button_ViewPageUp.TabIndex = 73
        Me.Button_ViewPageUp.Text = "Page -"
        Me.Button_ViewPageUp.UseVisualStyleBackColor = True
        '
        'Button_ViewPageDown
        '
        Me.Button_ViewPageDown.Location = New System.Drawing.Point(680, 55)
        Me.Button_ViewPageDown.Name = "Button_ViewPageDown"
        Me.Button_ViewPageDown.Size = New System.Drawing.Size(75, 23)
        Me.Button_ViewPageDown.TabIndex = 72
        Me.Button_ViewPageDown.Text = "Page +"
        Me.Button_ViewPageDown.UseVisualStyleBackColor = True
        '
        'Label_View_Note
        '
        Me.Label_View_Note.AutoSize = True
        Me.Label_View_Note.Location = New System.Drawing.Point(21, 49)
        Me.Label_View_Note.Name = "Label_View_Note"
        Me.Label_View_Note.Size = New System.Drawing.Size(267, 13)
        Me.Label_View_Note.TabIndex = 71
        Me.Label_View_Note.Text = "Note: only 200k of information is shown at any one time"
        '
        'Label_View_PercentageToStartViewingFrom2
        '
        Me.Label_View_PercentageToStartViewingFrom2.AutoSize = True
        Me.Label_View_PercentageToStartViewingFrom2.Location = New System.Drawing.Point(666, 11)
        Me.Label_View_PercentageToStartViewingFrom2.Name = "Label_View_PercentageToStartViewingFrom2"
        Me.Label_View_PercentageToStartViewingFrom2.Size = New System.Drawing.Size(15, 13)
        Me.Label_View_PercentageToStartViewingFrom2.TabIndex = 70
        Me.Label_View_PercentageToStartViewingFrom2.Text = "%"
        '
        'Label_View_PercentageToStartViewingFrom1
        '
        Me.Label_View_PercentageToStartViewingFrom1.AutoSize = True
        Me.Label_View_PercentageToStartViewingFrom1.Location = New System.Drawing.Point(483, 10)
        Me.Label_View_PercentageToStartViewingFrom1.Name = "Label_View_PercentageToStartViewingFrom1"
        Me.Label_View_PercentageToStartViewingFrom1.Size = New System.Drawing.Size(90, 13)
        Me.Label_View_PercentageToStartViewingFrom1.TabIndex = 69
        Me.Label_View_PercentageToStartViewingFrom1.Text = "View starting from"
        '
        'Button_ViewFileToDisplay
        '
        Me.Button_ViewFileToDisplay.BackColor = System.Drawing.Color.LightGreen
        Me.Button_ViewFileToDisplay.Location = New System.Drawing.Point(680, 5)
        Me.Button_ViewFileToDisplay.Name = "Button_ViewFileToDisplay"
        Me.Button_ViewFileToDisplay.Size = New System.Drawing.Size(75, 23)
        Me.Button_ViewFileToDisplay.TabIndex = 68
        Me.Button_ViewFileToDisplay.Text = "Refresh"
        Me.Button_ViewFileToDisplay.UseVisualStyleBackColor = False
        '
        'ComboBox_View_FileToDisplay
        '
        Me.ComboBox_View_FileToDisplay.AllowDrop = True
        Me.ComboBox_View_FileToDisplay.FormattingEnabled = True
        Me.ComboBox_View_FileToDisplay.Location = New System.Drawing.Point(89, 6)
        Me.ComboBox_View_FileToDisplay.MaxDropDownItems = 20
        Me.ComboBox_View_FileToDisplay.Name = "ComboBox_View_FileToDisplay"
        Me.ComboBox_View_FileToDisplay.Size = New System.Drawing.Size(377, 21)
        Me.ComboBox_View_FileToDisplay.TabIndex = 66
        '
        'Label1_View_FileToDisplay
        '
        Me.Label1_View_FileToDisplay.AutoSize = True
        Me.Label1_View_FileToDisplay.Location = New System.Drawing.Point(20, 10)
        Me.Label1_View_FileToDisplay.Name = "Label1_View_FileToDisplay"
        Me.Label1_View_FileToDisplay.Size = New System.Drawing.Size(70, 13)
        Me.Label1_View_FileToDisplay.TabIndex = 65
        Me.Label1_View_FileToDisplay.Text = "File to display"
        '
        'RichTextBox_ViewFileToDisplay
        '
        Me.RichTextBox_ViewFileToDisplay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_ViewFileToDisplay.Location = New System.Drawing.Point(21, 81)
        Me.RichTextBox_ViewFileToDisplay.Name = "RichTextBox_ViewFileToDisplay"
        Me.RichTextBox_ViewFileToDisplay.Size = New System.Drawing.Size(733, 409)
        Me.RichTextBox_ViewFileToDisplay.TabIndex = 0
        Me.RichTextBox_ViewFileToDisplay.Text = ""
        Me.RichTextBox_ViewFileToDisplay.WordWrap = False
        '
        'Label_View_Position
        '
        Me.Label_View_Position.AutoSize = True
        Me.Label_View_Position.Location = New System.Drawing.Point(481, 35)
        Me.Label_View_Position.Name = "Label_View_Position"
        Me.Label_View_Position.Size = New System.Drawing.Size(92, 13)
        Me.Label_View_Position.TabIndex = 76
        Me.Label_View_Position.Text = "View from position"
        '
        'NumericUpDown_View_Position
        '
        Me.NumericUpDown_View_Position.Increment = New Decimal(New Integer() {250000, 0, 0, 0})
        Me.NumericUpDown_View_Position.Location = New System.Drawing.Point(571, 33)
        Me.NumericUpDown_View_Position.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NumericUpDown_View_Position.Name = "NumericUpDown_View_Position"
        Me.NumericUpDown_View_Position.Size = New System.Drawing.Size(94, 20)
        Me.NumericUpDown_View_Position.TabIndex = 78
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage8.Controls.Add(Me.Label_Edit_RecordCount)
        Me.TabPage8.Controls.Add(Me.Label_Edit_Records)
        Me.TabPage8.Controls.Add(Me.RichTextBox_Edit_Output)
        Me.TabPage8.Controls.Add(Me.RichTextBox_Edit_Source)
        Me.TabPage8.Controls.Add(Me.Label_Edit_ChangesCount)
        Me.TabPage8.Controls.Add(Me.Label_Edit_Changes)
        Me.TabPage8.Controls.Add(Me.ListBox_Edit_CriteriaMatches)
        Me.TabPage8.Controls.Add(Me.Button_Edit_RunChecks)
        Me.TabPage8.Controls.Add(Me.ComboBox_Edit_FileToSearch)
        Me.TabPage8.Controls.Add(Me.Label_Edit_FileToSearch)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(777, 518)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Edit"
        '
        'Label_Edit_RecordCount
        '
        Me.Label_Edit_RecordCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Edit_RecordCount.AutoSize = True
        Me.Label_Edit_RecordCount.Location = New System.Drawing.Point(641, 69)
        Me.Label_Edit_RecordCount.Name = "Label_Edit_RecordCount"
        Me.Label_Edit_RecordCount.Size = New System.Drawing.Size(0, 13)
        Me.Label_Edit_RecordCount.TabIndex = 72
        '
        'Label_Edit_Records
        '
        Me.Label_Edit_Records.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Edit_Records.AutoSize = True
        Me.Label_Edit_Records.Location = New System.Drawing.Point(585, 69)
        Me.Label_Edit_Records.Name = "Label_Edit_Records"
        Me.Label_Edit_Records.Size = New System.Drawing.Size(50, 13)
        Me.Label_Edit_Records.TabIndex = 71
        Me.Label_Edit_Records.Text = "Records:"
        '
        'RichTextBox_Edit_Output
        '
        Me.RichTextBox_Edit_Output.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Edit_Output.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox_Edit_Output.Location = New System.Drawing.Point(16, 309)
        Me.RichTextBox_Edit_Output.Name = "RichTextBox_Edit_Output"
        Me.RichTextBox_Edit_Output.Size = New System.Drawing.Size(742, 152)
        Me.RichTextBox_Edit_Output.TabIndex = 69
        Me.RichTextBox_Edit_Output.Text = ""
        '
        'RichTextBox_Edit_Source
        '
        Me.RichTextBox_Edit_Source.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Edit_Source.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox_Edit_Source.Location = New System.Drawing.Point(16, 114)
        Me.RichTextBox_Edit_Source.Name = "RichTextBox_Edit_Source"
        Me.RichTextBox_Edit_Source.Size = New System.Drawing.Size(742, 177)
        Me.RichTextBox_Edit_Source.TabIndex = 70
        Me.RichTextBox_Edit_Source.Text = ""
        '
        'Label_Edit_ChangesCount
        '
        Me.Label_Edit_ChangesCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Edit_ChangesCount.AutoSize = True
        Me.Label_Edit_ChangesCount.Location = New System.Drawing.Point(641, 82)
        Me.Label_Edit_ChangesCount.Name = "Label_Edit_ChangesCount"
        Me.Label_Edit_ChangesCount.Size = New System.Drawing.Size(0, 13)
        Me.Label_Edit_ChangesCount.TabIndex = 68
        '
        'Label_Edit_Changes
        '
        Me.Label_Edit_Changes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Edit_Changes.AutoSize = True
        Me.Label_Edit_Changes.Location = New System.Drawing.Point(568, 82)
        Me.Label_Edit_Changes.Name = "Label_Edit_Changes"
        Me.Label_Edit_Changes.Size = New System.Drawing.Size(67, 13)
        Me.Label_Edit_Changes.TabIndex = 67
        Me.Label_Edit_Changes.Text = "Altered lines:"
        '
        'ListBox_Edit_CriteriaMatches
        '
        Me.ListBox_Edit_CriteriaMatches.FormattingEnabled = True
        Me.ListBox_Edit_CriteriaMatches.Location = New System.Drawing.Point(215, 473)
        Me.ListBox_Edit_CriteriaMatches.Name = "ListBox_Edit_CriteriaMatches"
        Me.ListBox_Edit_CriteriaMatches.Size = New System.Drawing.Size(376, 43)
        Me.ListBox_Edit_CriteriaMatches.TabIndex = 66
        Me.ListBox_Edit_CriteriaMatches.Visible = False
        '
        'Button_Edit_RunChecks
        '
        Me.Button_Edit_RunChecks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Edit_RunChecks.BackColor = System.Drawing.Color.LightGreen
        Me.Button_Edit_RunChecks.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleGreen
        Me.Button_Edit_RunChecks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Edit_RunChecks.Location = New System.Drawing.Point(683, 485)
        Me.Button_Edit_RunChecks.Name = "Button_Edit_RunChecks"
        Me.Button_Edit_RunChecks.Size = New System.Drawing.Size(75, 25)
        Me.Button_Edit_RunChecks.TabIndex = 65
        Me.Button_Edit_RunChecks.Text = "&Analyse"
        Me.Button_Edit_RunChecks.UseVisualStyleBackColor = False
        '
        'ComboBox_Edit_FileToSearch
        '
        Me.ComboBox_Edit_FileToSearch.AllowDrop = True
        Me.ComboBox_Edit_FileToSearch.FormattingEnabled = True
        Me.ComboBox_Edit_FileToSearch.Location = New System.Drawing.Point(91, 23)
        Me.ComboBox_Edit_FileToSearch.MaxDropDownItems = 20
        Me.ComboBox_Edit_FileToSearch.Name = "ComboBox_Edit_FileToSearch"
        Me.ComboBox_Edit_FileToSearch.Size = New System.Drawing.Size(365, 21)
        Me.ComboBox_Edit_FileToSearch.TabIndex = 64
        '
        'Label_Edit_FileToSearch
        '
        Me.Label_Edit_FileToSearch.AutoSize = True
        Me.Label_Edit_FileToSearch.Location = New System.Drawing.Point(13, 27)
        Me.Label_Edit_FileToSearch.Name = "Label_Edit_FileToSearch"
        Me.Label_Edit_FileToSearch.Size = New System.Drawing.Size(72, 13)
        Me.Label_Edit_FileToSearch.TabIndex = 63
        Me.Label_Edit_FileToSearch.Text = "File to Search"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage7.Controls.Add(Me.GroupBox_ProLicence)
        Me.TabPage7.Controls.Add(Me.GroupBox_Settings_Email)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(777, 518)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Settings"
        '
        'GroupBox_ProLicence
        '
        Me.GroupBox_ProLicence.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox_ProLicence.Controls.Add(Me.Button_Settings_Clear)
        Me.GroupBox_ProLicence.Controls.Add(Me.TextBox_CodePt5)
        Me.GroupBox_ProLicence.Controls.Add(Me.Labe_CodePt5)
        Me.GroupBox_ProLicence.Controls.Add(Me.Label_Info_Version3)
        Me.GroupBox_ProLicence.Controls.Add(Me.Button_GoToWebSite)
        Me.GroupBox_ProLicence.Controls.Add(Me.Label_PCIDCodeNote)
        Me.GroupBox_ProLicence.Controls.Add(Me.Button_Settings_Authorise)
        Me.GroupBox_ProLicence.Controls.Add(Me.Label_Settings_PCIdentityCode)
        Me.GroupBox_ProLicence.Controls.Add(Me.TextBox_CodePt4)
        Me.GroupBox_ProLicence.Controls.Add(Me.Labe_CodePt3)
        Me.GroupBox_ProLicence.Controls.Add(Me.Label_ThisPc)
        Me.GroupBox_ProLicence.Controls.Add(Me.TextBox_CodePt3)
        Me.GroupBox_ProLicence.Controls.Add(Me.TextBox_CodePt1)
        Me.GroupBox_ProLicence.Controls.Add(Me.Labe_CodePt2)
        Me.GroupBox_ProLicence.Controls.Add(Me.Labe_CodePt1)
        Me.GroupBox_ProLicence.Controls.Add(Me.TextBox_CodePt2)
        Me.GroupBox_ProLicence.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ProLicence.Location = New System.Drawing.Point(28, 33)
        Me.GroupBox_ProLicence.Name = "GroupBox_ProLicence"
        Me.GroupBox_ProLicence.Size = New System.Drawing.Size(711, 132)
        Me.GroupBox_ProLicence.TabIndex = 10
        Me.GroupBox_ProLicence.TabStop = False
        Me.GroupBox_ProLicence.Text = "CyreRia Professional Licence"
        '
        'Button_Settings_Clear
        '
        Me.Button_Settings_Clear.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Settings_Clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Settings_Clear.Location = New System.Drawing.Point(333, 75)
        Me.Button_Settings_Clear.Name = "Button_Settings_Clear"
        Me.Button_Settings_Clear.Size = New System.Drawing.Size(50, 25)
    End Sub
#End Region

End Class
