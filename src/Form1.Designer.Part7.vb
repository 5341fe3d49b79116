Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button_Settings_Clear.TabIndex = 81
        Me.Button_Settings_Clear.Text = "Clear"
        Me.Button_Settings_Clear.UseVisualStyleBackColor = False
        Me.TextBox_CodePt5.Location = New System.Drawing.Point(280, 76)
        Me.TextBox_CodePt5.MaxLength = 4
        Me.TextBox_CodePt5.Name = "TextBox_CodePt5"
        Me.TextBox_CodePt5.Size = New System.Drawing.Size(45, 22)
        Me.TextBox_CodePt5.TabIndex = 9
        Me.Labe_CodePt5.AutoSize = True
        Me.Labe_CodePt5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labe_CodePt5.Location = New System.Drawing.Point(262, 77)
        Me.Labe_CodePt5.Name = "Labe_CodePt5"
        Me.Labe_CodePt5.Size = New System.Drawing.Size(15, 20)
        Me.Labe_CodePt5.TabIndex = 79
        Me.Labe_CodePt5.Text = "-"
        Me.Label_Info_Version3.AutoSize = True
        Me.Label_Info_Version3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info_Version3.Location = New System.Drawing.Point(19, 106)
        Me.Label_Info_Version3.Name = "Label_Info_Version3"
        Me.Label_Info_Version3.Size = New System.Drawing.Size(61, 16)
        Me.Label_Info_Version3.TabIndex = 78
        Me.Label_Info_Version3.Text = "Version3"
        Me.Button_GoToWebSite.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_GoToWebSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GoToWebSite.Location = New System.Drawing.Point(387, 45)
        Me.Button_GoToWebSite.Name = "Button_GoToWebSite"
        Me.Button_GoToWebSite.Size = New System.Drawing.Size(97, 25)
        Me.Button_GoToWebSite.TabIndex = 77
        Me.Button_GoToWebSite.Text = "Buy licence"
        Me.Button_GoToWebSite.UseVisualStyleBackColor = False
        Me.Label_PCIDCodeNote.AutoSize = True
        Me.Label_PCIDCodeNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_PCIDCodeNote.Location = New System.Drawing.Point(19, 25)
        Me.Label_PCIDCodeNote.Name = "Label_PCIDCodeNote"
        Me.Label_PCIDCodeNote.Size = New System.Drawing.Size(465, 16)
        Me.Label_PCIDCodeNote.TabIndex = 76
        Me.Label_PCIDCodeNote.Text = "Please quote the code shown in the red box below when purchasing a licence"
        Me.Button_Settings_Authorise.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Settings_Authorise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Settings_Authorise.Location = New System.Drawing.Point(387, 75)
        Me.Button_Settings_Authorise.Name = "Button_Settings_Authorise"
        Me.Button_Settings_Authorise.Size = New System.Drawing.Size(97, 25)
        Me.Button_Settings_Authorise.TabIndex = 75
        Me.Button_Settings_Authorise.Text = "Authorise"
        Me.Button_Settings_Authorise.UseVisualStyleBackColor = False
        Me.Label_Settings_PCIdentityCode.AutoSize = True
        Me.Label_Settings_PCIdentityCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Settings_PCIdentityCode.Location = New System.Drawing.Point(18, 45)
        Me.Label_Settings_PCIdentityCode.Name = "Label_Settings_PCIdentityCode"
        Me.Label_Settings_PCIdentityCode.Size = New System.Drawing.Size(105, 20)
        Me.Label_Settings_PCIdentityCode.TabIndex = 8
        Me.Label_Settings_PCIdentityCode.Text = "PC ID code:"
        Me.TextBox_CodePt4.Location = New System.Drawing.Point(215, 76)
        Me.TextBox_CodePt4.MaxLength = 4
        Me.TextBox_CodePt4.Name = "TextBox_CodePt4"
        Me.TextBox_CodePt4.Size = New System.Drawing.Size(45, 22)
        Me.TextBox_CodePt4.TabIndex = 7
        Me.Labe_CodePt3.AutoSize = True
        Me.Labe_CodePt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labe_CodePt3.Location = New System.Drawing.Point(197, 77)
        Me.Labe_CodePt3.Name = "Labe_CodePt3"
        Me.Labe_CodePt3.Size = New System.Drawing.Size(15, 20)
        Me.Labe_CodePt3.TabIndex = 6
        Me.Labe_CodePt3.Text = "-"
        Me.Label_ThisPc.AutoSize = True
        Me.Label_ThisPc.BackColor = System.Drawing.Color.Red
        Me.Label_ThisPc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_ThisPc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ThisPc.ForeColor = System.Drawing.Color.White
        Me.Label_ThisPc.Location = New System.Drawing.Point(128, 45)
        Me.Label_ThisPc.Name = "Label_ThisPc"
        Me.Label_ThisPc.Size = New System.Drawing.Size(2, 22)
        Me.Label_ThisPc.TabIndex = 9
        Me.TextBox_CodePt3.Location = New System.Drawing.Point(150, 76)
        Me.TextBox_CodePt3.MaxLength = 4
        Me.TextBox_CodePt3.Name = "TextBox_CodePt3"
        Me.TextBox_CodePt3.Size = New System.Drawing.Size(45, 22)
        Me.TextBox_CodePt3.TabIndex = 5
        Me.TextBox_CodePt1.Location = New System.Drawing.Point(19, 76)
        Me.TextBox_CodePt1.MaxLength = 4
        Me.TextBox_CodePt1.Name = "TextBox_CodePt1"
        Me.TextBox_CodePt1.Size = New System.Drawing.Size(45, 22)
        Me.TextBox_CodePt1.TabIndex = 1
        Me.Labe_CodePt2.AutoSize = True
        Me.Labe_CodePt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labe_CodePt2.Location = New System.Drawing.Point(131, 77)
        Me.Labe_CodePt2.Name = "Labe_CodePt2"
        Me.Labe_CodePt2.Size = New System.Drawing.Size(15, 20)
        Me.Labe_CodePt2.TabIndex = 4
        Me.Labe_CodePt2.Text = "-"
        Me.Labe_CodePt1.AutoSize = True
        Me.Labe_CodePt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labe_CodePt1.Location = New System.Drawing.Point(66, 77)
        Me.Labe_CodePt1.Name = "Labe_CodePt1"
        Me.Labe_CodePt1.Size = New System.Drawing.Size(15, 20)
        Me.Labe_CodePt1.TabIndex = 2
        Me.Labe_CodePt1.Text = "-"
        Me.TextBox_CodePt2.Location = New System.Drawing.Point(84, 76)
        Me.TextBox_CodePt2.MaxLength = 4
        Me.TextBox_CodePt2.Name = "TextBox_CodePt2"
        Me.TextBox_CodePt2.Size = New System.Drawing.Size(45, 22)
        Me.TextBox_CodePt2.TabIndex = 3
        Me.GroupBox_Settings_Email.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox_Settings_Email.Controls.Add(Me.CheckBox_Settings_Email_Hide_Password)
        Me.GroupBox_Settings_Email.Controls.Add(Me.ComboBox_Settings_Email_EnableSSL)
        Me.GroupBox_Settings_Email.Controls.Add(Me.Label_Settings_Email_EnableSSL)
        Me.GroupBox_Settings_Email.Controls.Add(Me.Label_Settings_Email_To)
        Me.GroupBox_Settings_Email.Controls.Add(Me.TextBox_Settings_Email_To)
        Me.GroupBox_Settings_Email.Controls.Add(Me.Button_Settings_Email_Test)
        Me.GroupBox_Settings_Email.Controls.Add(Me.Button_Settings_Email_Save)
        Me.GroupBox_Settings_Email.Controls.Add(Me.Label_Settings_Email_SMTPHost)
        Me.GroupBox_Settings_Email.Controls.Add(Me.TextBox_Settings_Email_SMTPHost)
        Me.GroupBox_Settings_Email.Controls.Add(Me.Label_Settings_Email_PortNumber)
        Me.GroupBox_Settings_Email.Controls.Add(Me.TextBox_Settings_Email_PortNumber)
        Me.GroupBox_Settings_Email.Controls.Add(Me.Label_Settings_Email_Password)
        Me.GroupBox_Settings_Email.Controls.Add(Me.TextBox_Settings_Email_Password)
        Me.GroupBox_Settings_Email.Controls.Add(Me.Label_Settings_Email_UserName)
        Me.GroupBox_Settings_Email.Controls.Add(Me.TextBox_Settings_Email_UserName)
        Me.GroupBox_Settings_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Settings_Email.Location = New System.Drawing.Point(28, 187)
        Me.GroupBox_Settings_Email.Name = "GroupBox_Settings_Email"
        Me.GroupBox_Settings_Email.Size = New System.Drawing.Size(711, 253)
        Me.GroupBox_Settings_Email.TabIndex = 0
        Me.GroupBox_Settings_Email.TabStop = False
        Me.GroupBox_Settings_Email.Text = "Email settings"
        Me.CheckBox_Settings_Email_Hide_Password.AutoSize = True
        Me.CheckBox_Settings_Email_Hide_Password.Checked = True
        Me.CheckBox_Settings_Email_Hide_Password.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Settings_Email_Hide_Password.Location = New System.Drawing.Point(310, 69)
        Me.CheckBox_Settings_Email_Hide_Password.Name = "CheckBox_Settings_Email_Hide_Password"
        Me.CheckBox_Settings_Email_Hide_Password.Size = New System.Drawing.Size(118, 20)
        Me.CheckBox_Settings_Email_Hide_Password.TabIndex = 74
        Me.CheckBox_Settings_Email_Hide_Password.Text = "Hide password"
        Me.CheckBox_Settings_Email_Hide_Password.UseVisualStyleBackColor = True
        Me.ComboBox_Settings_Email_EnableSSL.FormattingEnabled = True
        Me.ComboBox_Settings_Email_EnableSSL.Items.AddRange(New Object() {"True", "False"})
        Me.ComboBox_Settings_Email_EnableSSL.Location = New System.Drawing.Point(135, 145)
        Me.ComboBox_Settings_Email_EnableSSL.Name = "ComboBox_Settings_Email_EnableSSL"
        Me.ComboBox_Settings_Email_EnableSSL.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_Settings_Email_EnableSSL.TabIndex = 73
        Me.ComboBox_Settings_Email_EnableSSL.Text = "False"
        Me.Label_Settings_Email_EnableSSL.AutoSize = True
        Me.Label_Settings_Email_EnableSSL.Location = New System.Drawing.Point(22, 149)
        Me.Label_Settings_Email_EnableSSL.Name = "Label_Settings_Email_EnableSSL"
        Me.Label_Settings_Email_EnableSSL.Size = New System.Drawing.Size(79, 16)
        Me.Label_Settings_Email_EnableSSL.TabIndex = 72
        Me.Label_Settings_Email_EnableSSL.Text = "Enable SSL"
        Me.Label_Settings_Email_To.AutoSize = True
        Me.Label_Settings_Email_To.Location = New System.Drawing.Point(20, 176)
        Me.Label_Settings_Email_To.Name = "Label_Settings_Email_To"
        Me.Label_Settings_Email_To.Size = New System.Drawing.Size(114, 16)
        Me.Label_Settings_Email_To.TabIndex = 71
        Me.Label_Settings_Email_To.Text = "Send test email to"
        Me.TextBox_Settings_Email_To.Location = New System.Drawing.Point(135, 173)
        Me.TextBox_Settings_Email_To.Name = "TextBox_Settings_Email_To"
        Me.TextBox_Settings_Email_To.Size = New System.Drawing.Size(293, 22)
        Me.TextBox_Settings_Email_To.TabIndex = 70
        Me.Button_Settings_Email_Test.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Settings_Email_Test.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Settings_Email_Test.Location = New System.Drawing.Point(230, 213)
        Me.Button_Settings_Email_Test.Name = "Button_Settings_Email_Test"
        Me.Button_Settings_Email_Test.Size = New System.Drawing.Size(97, 25)
        Me.Button_Settings_Email_Test.TabIndex = 69
        Me.Button_Settings_Email_Test.Text = "Test"
        Me.Button_Settings_Email_Test.UseVisualStyleBackColor = False
        Me.Button_Settings_Email_Save.BackColor = System.Drawing.Color.Gainsboro
        Me.Button_Settings_Email_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Settings_Email_Save.Location = New System.Drawing.Point(333, 213)
        Me.Button_Settings_Email_Save.Name = "Button_Settings_Email_Save"
        Me.Button_Settings_Email_Save.Size = New System.Drawing.Size(97, 25)
        Me.Button_Settings_Email_Save.TabIndex = 68
        Me.Button_Settings_Email_Save.Text = "Save"
        Me.Button_Settings_Email_Save.UseVisualStyleBackColor = False
        Me.Label_Settings_Email_SMTPHost.AutoSize = True
        Me.Label_Settings_Email_SMTPHost.Location = New System.Drawing.Point(20, 121)
        Me.Label_Settings_Email_SMTPHost.Name = "Label_Settings_Email_SMTPHost"
        Me.Label_Settings_Email_SMTPHost.Size = New System.Drawing.Size(77, 16)
        Me.Label_Settings_Email_SMTPHost.TabIndex = 7
        Me.Label_Settings_Email_SMTPHost.Text = "SMTP Host"
        Me.TextBox_Settings_Email_SMTPHost.Location = New System.Drawing.Point(135, 118)
        Me.TextBox_Settings_Email_SMTPHost.Name = "TextBox_Settings_Email_SMTPHost"
        Me.TextBox_Settings_Email_SMTPHost.Size = New System.Drawing.Size(293, 22)
        Me.TextBox_Settings_Email_SMTPHost.TabIndex = 6
        Me.Label_Settings_Email_PortNumber.AutoSize = True
        Me.Label_Settings_Email_PortNumber.Location = New System.Drawing.Point(20, 95)
        Me.Label_Settings_Email_PortNumber.Name = "Label_Settings_Email_PortNumber"
        Me.Label_Settings_Email_PortNumber.Size = New System.Drawing.Size(80, 16)
        Me.Label_Settings_Email_PortNumber.TabIndex = 5
        Me.Label_Settings_Email_PortNumber.Text = "Port number"
        Me.TextBox_Settings_Email_PortNumber.Location = New System.Drawing.Point(135, 92)
        Me.TextBox_Settings_Email_PortNumber.Name = "TextBox_Settings_Email_PortNumber"
        Me.TextBox_Settings_Email_PortNumber.Size = New System.Drawing.Size(70, 22)
        Me.TextBox_Settings_Email_PortNumber.TabIndex = 4
        Me.TextBox_Settings_Email_PortNumber.Text = "25"
        Me.Label_Settings_Email_Password.AutoSize = True
        Me.Label_Settings_Email_Password.Location = New System.Drawing.Point(20, 69)
        Me.Label_Settings_Email_Password.Name = "Label_Settings_Email_Password"
        Me.Label_Settings_Email_Password.Size = New System.Drawing.Size(68, 16)
        Me.Label_Settings_Email_Password.TabIndex = 3
        Me.Label_Settings_Email_Password.Text = "Password"
        Me.TextBox_Settings_Email_Password.Location = New System.Drawing.Point(135, 66)
        Me.TextBox_Settings_Email_Password.Name = "TextBox_Settings_Email_Password"
        Me.TextBox_Settings_Email_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Settings_Email_Password.Size = New System.Drawing.Size(169, 22)
        Me.TextBox_Settings_Email_Password.TabIndex = 2
        Me.Label_Settings_Email_UserName.AutoSize = True
        Me.Label_Settings_Email_UserName.Location = New System.Drawing.Point(20, 43)
        Me.Label_Settings_Email_UserName.Name = "Label_Settings_Email_UserName"
        Me.Label_Settings_Email_UserName.Size = New System.Drawing.Size(74, 16)
        Me.Label_Settings_Email_UserName.TabIndex = 1
        Me.Label_Settings_Email_UserName.Text = "User name"
        Me.TextBox_Settings_Email_UserName.Location = New System.Drawing.Point(135, 40)
        Me.TextBox_Settings_Email_UserName.Name = "TextBox_Settings_Email_UserName"
        Me.TextBox_Settings_Email_UserName.Size = New System.Drawing.Size(293, 22)
        Me.TextBox_Settings_Email_UserName.TabIndex = 0
        Me.TabPage6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage6.Controls.Add(Me.Label_Info_Version2)
        Me.TabPage6.Controls.Add(Me.TextBox_Info_Download)
        Me.TabPage6.Controls.Add(Me.Button_MediaFire_Download)
        Me.TabPage6.Controls.Add(Me.PictureBox_PelriLioLogo)
        Me.TabPage6.Controls.Add(Me.Label_Info_Version)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(777, 518)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Info"
        Me.Label_Info_Version2.AutoSize = True
        Me.Label_Info_Version2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info_Version2.Location = New System.Drawing.Point(18, 72)
        Me.Label_Info_Version2.Name = "Label_Info_Version2"
        Me.Label_Info_Version2.Size = New System.Drawing.Size(61, 16)
        Me.Label_Info_Version2.TabIndex = 59
        Me.Label_Info_Version2.Text = "Version2"
        Me.TextBox_Info_Download.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Info_Download.BackColor = System.Drawing.Color.White
        Me.TextBox_Info_Download.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Info_Download.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_Info_Download.Enabled = False
        Me.TextBox_Info_Download.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Info_Download.Location = New System.Drawing.Point(9, 101)
        Me.TextBox_Info_Download.Multiline = True
        Me.TextBox_Info_Download.Name = "TextBox_Info_Download"
        Me.TextBox_Info_Download.ReadOnly = True
        Me.TextBox_Info_Download.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Info_Download.Size = New System.Drawing.Size(757, 415)
        Me.TextBox_Info_Download.TabIndex = 3
        Me.TextBox_Info_Download.Text = resources.GetString("TextBox_Info_Download.Text")
        Me.TextBox_Info_Download.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Button_MediaFire_Download.BackColor = System.Drawing.Color.Gold
        Me.Button_MediaFire_Download.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_MediaFire_Download.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button_MediaFire_Download.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_MediaFire_Download.Location = New System.Drawing.Point(0, 0)
        Me.Button_MediaFire_Download.Name = "Button_MediaFire_Download"
        Me.Button_MediaFire_Download.Size = New System.Drawing.Size(777, 38)
        Me.Button_MediaFire_Download.TabIndex = 2
        Me.Button_MediaFire_Download.Text = "Click here to update to the newest version of FileFilter"
        Me.Button_MediaFire_Download.UseVisualStyleBackColor = False
        Me.PictureBox_PelriLioLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_PelriLioLogo.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_PelriLioLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_PelriLioLogo.ErrorImage = Nothing
        Me.PictureBox_PelriLioLogo.Image = CType(resources.GetObject("PictureBox_PelriLioLogo.Image"), System.Drawing.Image)
        Me.PictureBox_PelriLioLogo.InitialImage = Nothing
        Me.PictureBox_PelriLioLogo.Location = New System.Drawing.Point(633, 40)
        Me.PictureBox_PelriLioLogo.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_PelriLioLogo.Name = "PictureBox_PelriLioLogo"
        Me.PictureBox_PelriLioLogo.Size = New System.Drawing.Size(141, 71)
        Me.PictureBox_PelriLioLogo.TabIndex = 58
        Me.PictureBox_PelriLioLogo.TabStop = False
        Me.Label_Info_Version.AutoSize = True
        Me.Label_Info_Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Info_Version.Location = New System.Drawing.Point(18, 49)
        Me.Label_Info_Version.Name = "Label_Info_Version"
        Me.Label_Info_Version.Size = New System.Drawing.Size(70, 20)
        Me.Label_Info_Version.TabIndex = 4
        Me.Label_Info_Version.Text = "Version"
        Me.Groupbox_Macro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Groupbox_Macro.BackColor = System.Drawing.Color.Khaki
        Me.Groupbox_Macro.Controls.Add(Me.Button_Macro_Start)
        Me.Groupbox_Macro.Controls.Add(Me.Button_Macro_Cancel)
        Me.Groupbox_Macro.Controls.Add(Me.Button_Macro_Save)
        Me.Groupbox_Macro.Controls.Add(Me.ComboBox_Macro)
        Me.Groupbox_Macro.Location = New System.Drawing.Point(431, 0)
        Me.Groupbox_Macro.Name = "Groupbox_Macro"
        Me.Groupbox_Macro.Size = New System.Drawing.Size(353, 85)
        Me.Groupbox_Macro.TabIndex = 70
        Me.Groupbox_Macro.TabStop = False
        Me.Groupbox_Macro.Text = "Macro"
        Me.Groupbox_Macro.Visible = False
        Me.Button_Macro_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Macro_Start.Location = New System.Drawing.Point(265, 54)
        Me.Button_Macro_Start.Name = "Button_Macro_Start"
        Me.Button_Macro_Start.Size = New System.Drawing.Size(75, 20)
        Me.Button_Macro_Start.TabIndex = 57
        Me.Button_Macro_Start.Text = "Start"
        Me.Button_Macro_Start.UseVisualStyleBackColor = True
        Me.Button_Macro_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Macro_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Macro_Cancel.Location = New System.Drawing.Point(184, 55)
        Me.Button_Macro_Cancel.Name = "Button_Macro_Cancel"
        Me.Button_Macro_Cancel.Size = New System.Drawing.Size(75, 20)
        Me.Button_Macro_Cancel.TabIndex = 56
        Me.Button_Macro_Cancel.Text = "Cancel"
        Me.Button_Macro_Cancel.UseVisualStyleBackColor = True
        Me.Button_Macro_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Macro_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Macro_Save.Location = New System.Drawing.Point(265, 54)
        Me.Button_Macro_Save.Name = "Button_Macro_Save"
        Me.Button_Macro_Save.Size = New System.Drawing.Size(75, 20)
        Me.Button_Macro_Save.TabIndex = 55
        Me.Button_Macro_Save.Text = "Save"
        Me.Button_Macro_Save.UseVisualStyleBackColor = True
        Me.ComboBox_Macro.FormattingEnabled = True
        Me.ComboBox_Macro.Location = New System.Drawing.Point(18, 24)
        Me.ComboBox_Macro.MaxDropDownItems = 20
        Me.ComboBox_Macro.Name = "ComboBox_Macro"
        Me.ComboBox_Macro.Size = New System.Drawing.Size(319, 21)
        Me.ComboBox_Macro.TabIndex = 0
        Me.TextBox_Recording_Macro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Recording_Macro.BackColor = System.Drawing.Color.Red
        Me.TextBox_Recording_Macro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Recording_Macro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Recording_Macro.ForeColor = System.Drawing.Color.White
        Me.TextBox_Recording_Macro.Location = New System.Drawing.Point(647, 0)
        Me.TextBox_Recording_Macro.Name = "TextBox_Recording_Macro"
        Me.TextBox_Recording_Macro.Size = New System.Drawing.Size(139, 11)
        Me.TextBox_Recording_Macro.TabIndex = 60
        Me.TextBox_Recording_Macro.Text = "Recording macro"
        Me.TextBox_Recording_Macro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Recording_Macro.Visible = False
        Me.Textbox_Next_Button.AutoSize = True
        Me.Textbox_Next_Button.BackColor = System.Drawing.Color.Transparent
        Me.Textbox_Next_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textbox_Next_Button.ForeColor = System.Drawing.Color.Red
        Me.Textbox_Next_Button.Location = New System.Drawing.Point(392, 2)
        Me.Textbox_Next_Button.Name = "Textbox_Next_Button"
        Me.Textbox_Next_Button.Size = New System.Drawing.Size(0, 15)
        Me.Textbox_Next_Button.TabIndex = 79
        Me.Textbox_Next_Button.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Textbox_Next_Button.Visible = False
        Me.Button_Macro_Skip.BackColor = System.Drawing.Color.Yellow
        Me.Button_Macro_Skip.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_Macro_Skip.Location = New System.Drawing.Point(297, -1)
        Me.Button_Macro_Skip.Name = "Button_Macro_Skip"
        Me.Button_Macro_Skip.Size = New System.Drawing.Size(86, 21)
        Me.Button_Macro_Skip.TabIndex = 80
        Me.Button_Macro_Skip.Text = "&Move on"
        Me.Button_Macro_Skip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_Macro_Skip.UseVisualStyleBackColor = False
        Me.Button_Macro_Skip.Visible = False
        Me.MenuStripFF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MacrosToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ScratchPadToolStripMenuItem})
        Me.MenuStripFF.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripFF.Name = "MenuStripFF"
        Me.MenuStripFF.Size = New System.Drawing.Size(784, 24)
        Me.MenuStripFF.TabIndex = 82
        Me.MenuStripFF.Text = "Options"
        Me.MacrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayToolStripMenuItem, Me.RecordToolStripMenuItem, Me.EditToolStripMenuItem, Me.ExploreToolStripMenuItem})
        Me.MacrosToolStripMenuItem.Name = "MacrosToolStripMenuItem"
        Me.MacrosToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.MacrosToolStripMenuItem.Text = "Macros"
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.PlayToolStripMenuItem.Text = "Play"
        Me.RecordToolStripMenuItem.Name = "RecordToolStripMenuItem"
        Me.RecordToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.RecordToolStripMenuItem.Text = "Record"
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        Me.ExploreToolStripMenuItem.Name = "ExploreToolStripMenuItem"
        Me.ExploreToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ExploreToolStripMenuItem.Text = "Explore"
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetAllFieldsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        Me.ResetAllFieldsToolStripMenuItem.Name = "ResetAllFieldsToolStripMenuItem"
        Me.ResetAllFieldsToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ResetAllFieldsToolStripMenuItem.Text = "Reset all fields"
        Me.ScratchPadToolStripMenuItem.Name = "ScratchPadToolStripMenuItem"
        Me.ScratchPadToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.ScratchPadToolStripMenuItem.Text = "Scratch Pad"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.Groupbox_Macro)
        Me.Controls.Add(Me.Button_Macro_Skip)
        Me.Controls.Add(Me.TextBox_Recording_Macro)
        Me.Controls.Add(Me.Textbox_Next_Button)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStripFF)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStripFF
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form1"
        Me.Text = "CTFileFilter"
        CType(Me.NumericUpDown_Lines_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Lines_Before, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel_Display_Save_Options.ResumeLayout(False)
        Me.Panel_Display_Save_Options.PerformLayout()
        Me.Panel_Display_Records.ResumeLayout(False)
        Me.Panel_Display_Records.PerformLayout()
        CType(Me.NumericUpDown_LimitMatches, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Display_Options.ResumeLayout(False)
        Me.Panel_Display_Options.PerformLayout()
        CType(Me.NumericUpDown_GotoLineNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NumericUpDown_LinesToDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_New_Column_Header.ResumeLayout(False)
        Me.GroupBox_New_Column_Header.PerformLayout()
        Me.GroupBox_Split.ResumeLayout(False)
        Me.GroupBox_Split.PerformLayout()
        Me.GroupBox_Filter_TrimPad.ResumeLayout(False)
        Me.GroupBox_Filter_TrimPad.PerformLayout()
        CType(Me.NumericUpDown_Trim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Column_To_Work_On, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Header_Line, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Display_Options.ResumeLayout(False)
        Me.GroupBox_Display_Options.PerformLayout()
        CType(Me.DataGridView_Results, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Filter_Convert.ResumeLayout(False)
        Me.GroupBox_Filter_Convert.PerformLayout()
        CType(Me.NumericUpDown_Filter_MaximumDuplicates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox_Split_A_File.ResumeLayout(False)
        Me.GroupBox_Split_A_File.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NumericUpDown_Split_A_File_Record_Stop_At, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown_Split_A_File_Character_Count, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Split_A_File_File_Stop_At, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Split_A_File_File_Lines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Trim_File_Name.ResumeLayout(False)
        Me.GroupBox_Trim_File_Name.PerformLayout()
        CType(Me.NumericUpDown_Trim_File_Name_Length, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_Rename.ResumeLayout(False)
        Me.GroupBox_Rename.PerformLayout()
        CType(Me.NumericUpDown_From_File_Name_Col, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_From_File_Name_Suffix_Col, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_To_File_Name_Col, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_To_File_Name_Suffix_Col, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.ResumeLayout(False)
        Me.GroupBox_Remove_Non_Numeric_Text_From_File_Names.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.NumericUpDown_Email_Minutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Email_Hours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Email_Days, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Email_Details.ResumeLayout(False)
        Me.GroupBox_Email_Details.PerformLayout()
        CType(Me.NumericUpDown_Minimum_Byte_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_New_File_Details.ResumeLayout(False)
        Me.GroupBox_New_File_Details.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox_FTP_Log_File.ResumeLayout(False)
        Me.GroupBox_FTP_Log_File.PerformLayout()
        Me.GroupBox_FTP_Connection.ResumeLayout(False)
        Me.GroupBox_FTP_Connection.PerformLayout()
        CType(Me.NumericUpDown_FTP_Minimum_file_size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.NumericUpDown_View_FileToDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_View_Position, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox_ProLicence.ResumeLayout(False)
        Me.GroupBox_ProLicence.PerformLayout()
        Me.GroupBox_Settings_Email.ResumeLayout(False)
        Me.GroupBox_Settings_Email.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.PictureBox_PelriLioLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Groupbox_Macro.ResumeLayout(False)
        Me.MenuStripFF.ResumeLayout(False)
        Me.MenuStripFF.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
