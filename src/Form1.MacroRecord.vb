' Records the user's actions into a macro file, saves it under a chosen name, and expands date and
' folder placeholders in file names. Recording prepares NewMacro.ffm in the current folder's
' directory under C:\FileFilter, and Macro_Output_Button appends button lines to it. Stopping goes
' through Macro_Stop_Click, which either shows the shared save group box or, at startup, saves at
' once as FFReset. Macro_Save copies the working file to its final name, and Macro_Save_End clears
' the record, edit and play flags the rest of the form reads. ReturnCorrectFileName takes no part
' in recording and reads only gv_folder.
Imports System.IO
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the result character by character: plain characters are copied and each %TOKEN% is
    ''' replaced. For example, on the 15th of a month, "Log%-1%%DD%.txt" first sets an offset of -1,
    ''' then DD moves the date back one day and inserts "14", giving "Log14.txt".
    ''' </summary>
    Private Function ReturnCorrectFileName(ByVal vstr_file As String) As Object
        Dim lint_offset As Integer
        Dim ldate_date As Date
        Dim lstr_piece As String
        Dim lstr_char As String
        Dim lstr_token As String
        Dim newFileName As New StringBuilder
        lstr_piece = ""
        lstr_char = ""
        lstr_token = ""
        Dim lint_cntr As Integer = 0
        Dim lint_length As Integer
        lint_offset = 0
        ' The working date starts at the current time and every offset is added to it
        ' cumulatively, so later tokens see the shifts made by earlier ones.
        ldate_date = Date.Now
        vstr_file = Trim(vstr_file)
        lint_length = Len(vstr_file)
        For lint_cntr = 1 To lint_length
            lstr_piece = Mid(vstr_file, lint_cntr, 1)


            ' A string that is only "%" is kept as it is. Otherwise the piece is cleared here, so
            ' an unrecognised token, or a trailing "%" with nothing after it, adds nothing to the
            ' output.
            If lstr_piece = "%" And lint_length > 1 Then
                lstr_piece = ""
                lstr_char = ""
                lstr_token = ""
                'find next %
                If lint_cntr < lint_length Then
                    ' Collects characters until the closing "%" or the end of the string, so an
                    ' unclosed token takes the rest of the name.
                    Do
                        lint_cntr = (lint_cntr + 1)
                        lstr_char = Mid(vstr_file, lint_cntr, 1)
                        If lstr_char <> "%" Then
                            lstr_token = lstr_token + lstr_char
                        End If
                    Loop Until lstr_char = "%" Or lint_cntr = lint_length

                    ' Lower-case forms apply the pending offset to the date but insert no text.
                    ' "%-1%%dd%%MM%" therefore moves back one day and inserts the month of that
                    ' earlier date.
                    If lstr_token = "DD" Or lstr_token = "dd" Then
                        ldate_date = ldate_date.AddDays(lint_offset)
                        lint_offset = 0
                        If lstr_token = "DD" Then
                            lstr_piece = ldate_date.Day.ToString("00")
                        End If

                    End If

                    If lstr_token = "D" Or lstr_token = "d" Then
                        ldate_date = ldate_date.AddDays(lint_offset)

                        lint_offset = 0
                        If lstr_token = "D" Then
                            ' The unpadded forms (D, M, H, N, S) insert the number without a
                            ' leading zero, while the doubled forms pad to two digits.
                            lstr_piece = ldate_date.Day
                        End If
                    End If

                    If lstr_token = "MM" Or lstr_token = "mm" Then
                        ldate_date = ldate_date.AddMonths(lint_offset)

                        lint_offset = 0
                        If lstr_token = "MM" Then
                            lstr_piece = ldate_date.Month.ToString("00")
                        End If
                    End If

                    If lstr_token = "M" Or lstr_token = "m" Then
                        ldate_date = ldate_date.AddMonths(lint_offset)

                        lint_offset = 0
                        If lstr_token = "M" Then
                            lstr_piece = ldate_date.Month
                        End If
                    End If

                    If lstr_token = "YY" Or lstr_token = "yy" Then
                        ldate_date = ldate_date.AddYears(lint_offset)

                        lint_offset = 0
                        If lstr_token = "YY" Then
                            ' Keeps only the last two digits of the four-digit year.
                            lstr_piece = Microsoft.VisualBasic.Right(ldate_date.Year, 2)
                        End If
                    End If

                    If lstr_token = "YYYY" Or lstr_token = "yyyy" Then
                        ldate_date = ldate_date.AddYears(lint_offset)

                        lint_offset = 0
                        If lstr_token = "YYYY" Then
                            lstr_piece = ldate_date.Year
                        End If
                    End If

                    If lstr_token = "HH" Or lstr_token = "hh" Then
                        ldate_date = ldate_date.AddHours(lint_offset)

                        lint_offset = 0
                        If lstr_token = "HH" Then
                            lstr_piece = ldate_date.Hour.ToString("00")
                        End If
                    End If

                    If lstr_token = "H" Or lstr_token = "h" Then
                        ldate_date = ldate_date.AddHours(lint_offset)

                        lint_offset = 0
                        If lstr_token = "H" Then
                            lstr_piece = ldate_date.Hour
                        End If
                    End If

                    ' Minutes use MN and N because M and MM already stand for the month.
                    If lstr_token = "MN" Or lstr_token = "mn" Then
                        ldate_date = ldate_date.AddMinutes(lint_offset)

                        lint_offset = 0
                        If lstr_token = "MN" Then
                            lstr_piece = ldate_date.Minute.ToString("00")
                        End If
                    End If

                    If lstr_token = "N" Or lstr_token = "n" Then
                        ldate_date = ldate_date.AddMinutes(lint_offset)

                        lint_offset = 0
                        If lstr_token = "N" Then
                            lstr_piece = ldate_date.Minute
                        End If
                    End If

                    If lstr_token = "SS" Or lstr_token = "ss" Then
                        ldate_date = ldate_date.AddSeconds(lint_offset)

                        lint_offset = 0
                        If lstr_token = "SS" Then
                            lstr_piece = ldate_date.Second.ToString("00")
                        End If
                    End If

                    If lstr_token = "S" Or lstr_token = "s" Then
                        ldate_date = ldate_date.AddSeconds(lint_offset)

                        lint_offset = 0
                        If lstr_token = "S" Then
                            lstr_piece = ldate_date.Second
                        End If
                    End If

                    If lstr_token = "DAY" Or lstr_token = "day" Then
                        ldate_date = ldate_date.AddDays(lint_offset)

                        lint_offset = 0
                        If lstr_token = "DAY" Then
                            ' Inserts the day of the week taken from DayOfWeek rather than the day
                            ' of the month.
                            lstr_piece = ldate_date.DayOfWeek
                        End If
                    End If

                    ' FF inserts the current folder name and leaves any pending offset untouched.
                    If lstr_token = "FF" Or lstr_token = "ff" Then

                        lstr_piece = gv_folder
                    End If

                    Dim lint_textval As Decimal
                    ' Any token that parses as a number becomes the offset. lint_offset is an
                    ' Integer, so a fractional token is rounded. The offset waits until a date
                    ' token uses it and resets it to 0. Unrecognised tokens insert nothing and
                    ' leave the offset pending.
                    If Double.TryParse(lstr_token, lint_textval) = True Then
                        lint_offset = Microsoft.VisualBasic.Val(lstr_token)

                    End If


                End If

            End If
            ' For a plain character the piece is the character itself; for a token it is the
            ' replacement text or an empty string.
            newFileName.Append(lstr_piece)


        Next lint_cntr

        Return newFileName.ToString()
    End Function

    ''' <summary>
    ''' In edit mode the recording banner stays hidden and the menu is switched to Play instead.
    ''' </summary>
    Private Sub Macro_Record_Click()
        If gv_macro_edit = False Then
            TextBox_Recording_Macro.Visible = True
        Else
            EditToolStripMenuItem.Visible = False
            PlayToolStripMenuItem.Visible = True
        End If

        gv_macro_record = True
        ' The working macro always lives in the current folder's directory, whatever name it is
        ' later saved under.
        Dim str_Macro As String = "C:\FileFilter\" & gv_folder & "\NewMacro.ffm"
        Call CheckForOldFile(str_Macro)
        Call DoEvents()

        'ask user if search data is going to be the same each time
        gv_macro_use_saved_data = False
        If gv_Startup = False Then
            Dim response As Integer

            response = MessageBox.Show("Will the search data be the same each time this is run?", "Macro type", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Gets your users answer
            If response = vbYes Then
                ' MessageBox" Yes" is clicked
                gv_macro_use_saved_data = True
            End If

        End If

        ' File.OpenWrite creates the file if it is missing, so later appends through
        ' Macro_Output_Button have a target.
        Dim sw1 As New StreamWriter(File.OpenWrite(str_Macro))
        sw1.Close()

        ' During startup, recording stops straight away, so the macro holds only what
        ' Macro_Output_Data writes on stop.
        If gv_Startup = True Then
            Call Macro_Stop_Click()
        End If


    End Sub
    ''' <summary>
    ''' Pending data is written before the save prompt or automatic save, so the copied file is
    ''' complete.
    ''' </summary>
    Private Sub Macro_Stop_Click()
        Call Macro_Output_Data()

        If gv_Startup = False Then
            Call Macro_Groupbox("Save")
        Else
            ' Saved-data mode keeps Macro_Save from adding the "(User) " prefix, so the file is
            ' named exactly FFReset.ffm.
            gv_macro_use_saved_data = True
            ComboBox_Macro.Text = "FFReset"
            Call Macro_Save()
        End If


        Button_Macro_Skip.Visible = False
        PlayToolStripMenuItem.Visible = True
        EditToolStripMenuItem.Visible = True
        Textbox_Next_Button.Text = ""
        Textbox_Next_Button.Visible = False
        gv_macro_edit = False
        gv_macro_record = False
        TextBox_Recording_Macro.Visible = False

    End Sub
    ''' <summary>
    ''' Reuses one group box for saving and playing. Any v_type other than "Save" or "Play" shows
    ''' the box with no action buttons.
    ''' </summary>
    Private Sub Macro_Groupbox(ByVal v_type As String)
        Dim FilesInDir As FileInfo()
        Dim DirInfo As New DirectoryInfo("C:\FileFilter\Macros\")
        Button_Macro_Start.Visible = False
        Button_Macro_Cancel.Visible = False
        Button_Macro_Save.Visible = False
        Groupbox_Macro.Visible = True
        If v_type = "Save" Then
            Button_Macro_Save.Visible = True
            Button_Macro_Cancel.Visible = True
            Groupbox_Macro.Text = "Enter the macro save name"
        End If
        If v_type = "Play" Then
            Button_Macro_Start.Visible = True
            Button_Macro_Cancel.Visible = True
            Groupbox_Macro.Text = "Choose the macro to run"
        End If

        ' The list always comes from the shared Macros directory, even though startup saves go to
        ' the folder directory.
        FilesInDir = DirInfo.GetFiles("*.ffm")
        ComboBox_Macro.Items.Clear()
        Dim FoundFile As FileInfo
        For Each FoundFile In FilesInDir
            ' AddDropDownItemMacro is given the combo box, so the name is placed in its Text
            ' first; Left drops the four-character ".ffm" extension.
            ComboBox_Macro.Text = Microsoft.VisualBasic.Left(FoundFile.Name, Len(FoundFile.Name) - 4)
            AddDropDownItemMacro(ComboBox_Macro)
        Next
        ' The text used to build the list is cleared so the user starts with an empty name.
        ComboBox_Macro.Text = ""
        ' Focus is moved to the combo box only when a person, not automated playback, will pick
        ' the macro.
        If gv_Automated_Macro_Play = False Then
            ComboBox_Macro.Select()
        End If

    End Sub
    Private Sub Button_Macro_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Macro_Save.Click
        Call Macro_Save()

    End Sub
    ''' <summary>
    ''' An empty name skips the copy but still resets the macro state. A name such as "Daily" with
    ''' per-run search data becomes "(User) Daily.ffm" in C:\FileFilter\Macros.
    ''' </summary>
    Private Sub Macro_Save()
        Dim str_Macro As String = ComboBox_Macro.Text
        Dim strdir As String
        If str_Macro <> "" Then
            If gv_macro_use_saved_data = False Then

                ' The prefix check stops "(User) " being doubled when an existing prefixed name is
                ' picked from the list.
                If Microsoft.VisualBasic.Left(str_Macro, 6) <> "(User)" Then
                    str_Macro = "(User) " & str_Macro
                End If

            End If

            If gv_Startup = False Then
                strdir = "C:\FileFilter\Macros\"
            Else
                strdir = "C:\FileFilter\" & gv_folder & "\"
            End If

            Call CheckForOldFile(strdir & str_Macro & ".ffm")

            ' Overwrite is set to True, so an existing macro of the same name is replaced.
            File.Copy("C:\FileFilter\" & gv_folder & "\NewMacro.ffm", strdir & str_Macro & ".ffm", True)
        End If

        Call Macro_Save_End()

    End Sub

    Private Sub Button_Macro_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Macro_Cancel.Click
        Call Macro_Save_End()
    End Sub

    ''' <summary>
    ''' Shared by Save and Cancel, so both leave the form out of record, edit and play mode with the
    ''' group box hidden.
    ''' </summary>
    Private Sub Macro_Save_End()
        gv_macro_record = False
        gv_macro_edit = False
        gv_macro_play_clicked = False
        gv_macro_play = False
        EditToolStripMenuItem.Visible = True
        PlayToolStripMenuItem.Visible = True
        Textbox_Next_Button.Visible = False
        Groupbox_Macro.Visible = False
    End Sub
    ''' <summary>
    ''' Flushes recorded data first, so each button line follows the data entered before the button
    ''' was pressed.
    ''' </summary>
    Private Sub Macro_Output_Button(ByVal v_type As String)
        Call Macro_Output_Data()
        Dim str_Macro As String = "C:\FileFilter\" & gv_folder & "\NewMacro.ffm"
        ' Opened with append set to True, so earlier lines stay in the file.
        Dim sw1 As New StreamWriter(str_Macro, True)

        sw1.Write("BU|" & v_type & "|")
        sw1.WriteLine()
        sw1.Close()



    End Sub


End Class
