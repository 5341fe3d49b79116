' Supports the main form with a record search, a licence key check, a paged file viewer, a
' distinct-line counter and macro menu actions. The licence path runs from PCIdentityCode, which
' puts a machine number in Label_ThisPc, through Decode, which checks the five typed key parts
' against that number, to SaveLicenceKey and LoadLicenceKey, which write and read the key under
' the LocalMachine registry hive. The viewer shares gv_ViewOffset between the paging handlers and
' View_FileToDisplay. ViewFileToDisplay must set that offset before reading, and only then runs
' optional pretty formatting and the line-count estimate on the text shown. Button handlers check
' gv_macro_record first so the action can be written to a macro before it runs.
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.IO

'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
' Form1.General.vb contains the general purpose common procedures which can be run
'   selected from various parts of the program and miscellaneous event procedures
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

Partial Public Class Form1 'Combined with the other listed components
    Inherits System.Windows.Forms.Form

#Region "General Find"


    ''' <summary>
    ''' Fills ListBox_Edit_CriteriaMatches with the indexes of records in the inclusive range
    ''' v_RecordStart to v_RecordEnd that contain v_SearchMatch, each shifted by v_RLinePosOffset.
    ''' For example, start 1, end 3, offset 10 and a match only in record 2 lists just 12. The list
    ''' is cleared first, so earlier matches never remain.
    ''' </summary>
    Private Sub GeneralFind(ByVal v_Source() As String, ByVal v_RecordStart As Int16, ByVal v_RecordEnd As Int16, ByVal v_SearchMatch As String, ByVal v_RLinePosOffset As Int16)

        ListBox_Edit_CriteriaMatches.Items.Clear()

        For i As Int16 = v_RecordStart To v_RecordEnd 'Note that 1 off array will always be empty due to the split function used

            ' String.IndexOf(String) uses a culture-sensitive, case-sensitive comparison. An empty
            ' search string returns 0 for every record, so every record in the range is listed.
            If v_Source(i).IndexOf(v_SearchMatch) > -1 Then

                ListBox_Edit_CriteriaMatches.Items.Add(i + v_RLinePosOffset)
            End If

        Next i

    End Sub

#End Region

#Region "Decode routines"
    ''' <summary>
    ''' Pairs with BenchmarkTestStop on the same procedure name, so the two timestamped lines can be
    ''' matched in the output.
    ''' </summary>
    Private Sub BenchmarkTestStart(ByVal v_ProcName As String)

        'Benchmarking is undertaken by sending the results to the VB output window. Overkill for this application
        '  but it may help if a faster way of doing this program is available

        Console.WriteLine(v_ProcName & " - Start: " & Date.Now)

    End Sub

    Private Sub BenchmarkTestStop(ByVal v_ProcName As String)

        Console.WriteLine(v_ProcName & " -  Stop: " & Date.Now)


    End Sub

#End Region

#Region "Licence details"

    ''' <summary>
    ''' Any exception from opening the web site is logged under this handler's name rather than
    ''' shown to the user.
    ''' </summary>
    Private Sub PictureBox_PelriLioLogo_Click(sender As Object, e As EventArgs) Handles PictureBox_PelriLioLogo.Click
        Try
            Call GoToWebSite()
        Catch ex As Exception
            ErrorLog("PictureBox_PelriLioLogo_Click", ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the machine number that Decode reads back from Label_ThisPc. It sums the character
    ''' codes of the machine name followed by the processor count digits, multiplies by the
    ''' processor count and adds 17. For example, a machine "AB" with 2 processors gives "AB2",
    ''' 65+66+50 = 181, 181×2 = 362 and 362+17 = 379.
    ''' </summary>
    Private Sub PCIdentityCode()

        Dim v_PC_ID_String As String = ""
        Dim v_PC_ID_Int As Int32
        Dim v_processor_count As String

        v_PC_ID_String = Environment.MachineName
        ' The count is held as text so it can be appended to the name. The multiplication below
        ' turns it back into a number.
        v_processor_count = Environment.ProcessorCount
        v_PC_ID_String = v_PC_ID_String & v_processor_count

        For i As Int32 = 1 To Len(v_PC_ID_String)
            v_PC_ID_Int = v_PC_ID_Int + Asc(VB.Mid(v_PC_ID_String, i, 1))
        Next i

        v_PC_ID_Int = (v_PC_ID_Int * v_processor_count) + 17

        Label_ThisPc.Text = v_PC_ID_Int

    End Sub


    ''' <summary>
    ''' Only triggers SaveLicenceKey, which does its own decoding and reports the result to the
    ''' user.
    ''' </summary>
    Private Sub Button_Settings_Authorise_Click(sender As Object, e As EventArgs) Handles Button_Settings_Authorise.Click

        Call SaveLicenceKey()

    End Sub

    ''' <summary>
    ''' Returns an empty string unless all five key boxes are filled, the chosen digits divide
    ''' exactly and the decoded text is numeric. Otherwise it returns the decoded number, padded
    ''' with zeros to at least six characters. The return type is Object because no As clause is
    ''' given. SaveLicenceKey relies on the empty-string result to reject a key.
    ''' </summary>
    Private Function Decode()

        Dim v_Password As String = ""

        If TextBox_CodePt1.Text <> "" And TextBox_CodePt2.Text <> "" And
            TextBox_CodePt3.Text <> "" And TextBox_CodePt4.Text <> "" And
            TextBox_CodePt5.Text <> "" Then
            Dim v_processor_count As Int16
            Dim v_letter As String
            Dim v_val As String
            ' The + mixes label text with an integer, so VB adds them as numbers. With the label
            ' at 379 this gives 396, and the Int below turns it into 33.
            Dim v_thispc As String = Label_ThisPc.Text + 17
            v_thispc = Int(v_thispc / 12)
            Dim v_count As Int16 = 0 'Column count
            ' The digit count of v_thispc decides how many subtraction digits the loop below
            ' cycles through. For 33 that is 2.
            Dim v_column_count As Int16 = Len(v_thispc) 'Number of columns
            Dim loop2 As Int32
            Dim v_mid(10) As String
            ' Takes two-character pieces from the five boxes in a fixed, shuffled order. Eight
            ' pieces form the dividend and the last two form the divisor, so each box is expected
            ' to hold four characters, as LoadLicenceKey also assumes.
            v_mid(1) = VB.Mid(TextBox_CodePt3.Text, 3, 2)
            v_mid(2) = VB.Mid(TextBox_CodePt5.Text, 3, 2)
            v_mid(3) = VB.Mid(TextBox_CodePt4.Text, 3, 2)
            v_mid(4) = VB.Mid(TextBox_CodePt5.Text, 1, 2)
            v_mid(5) = VB.Mid(TextBox_CodePt1.Text, 3, 2)
            v_mid(6) = VB.Mid(TextBox_CodePt4.Text, 1, 2)
            v_mid(7) = VB.Mid(TextBox_CodePt2.Text, 3, 2)
            v_mid(8) = VB.Mid(TextBox_CodePt1.Text, 1, 2)
            v_mid(9) = VB.Mid(TextBox_CodePt2.Text, 1, 2)
            v_mid(10) = VB.Mid(TextBox_CodePt3.Text, 1, 2)

            v_val = Val(v_mid(1) & v_mid(2) & v_mid(3) & v_mid(4) & v_mid(5) & v_mid(6) _
                         & v_mid(7) & v_mid(8))

            ' The two pieces are joined as text and converted into an Int16 divisor.
            v_processor_count = v_mid(9) & v_mid(10)
            ' The dividend must divide exactly by both the machine value and the divisor. A
            ' remainder makes the check below fail and the key is rejected.
            v_val = v_val / v_thispc / v_processor_count

            If v_val = Int(v_val) Then
                ' Walks the quotient's digits two at a time. Each pair, minus the next digit of
                ' v_thispc (cycling back to the first digit after the last), gives a character
                ' code. For example, with v_thispc 33 the pairs "55" and "51" become 52 and 48,
                ' which give "4" and "0". An odd digit count leaves a final one-digit pair.
                For loop2 = 1 To Len(v_val) Step 2

                    v_count = v_count + 1
                    If v_count > v_column_count Then v_count = 1
                    Dim v_modulo As Int16 = Val(VB.Mid(v_thispc, v_count, 1))

                    v_letter = VB.Mid(v_val, loop2, 2)
                    v_Password = v_Password & Chr(v_letter - v_modulo)


                Next loop2

                Try
                    ' Subtracting v_thispc only works when the decoded characters form a number.
                    ' For example, "40" − 33 = 7, which is padded to "000007". Non-numeric text
                    ' raises an error, and the Catch turns it into an empty result.
                    v_Password = v_Password - v_thispc
                    v_Password = v_Password.PadLeft(6, "0")
                Catch
                    v_Password = ""

                End Try

            End If

        End If

        Return v_Password
    End Function

    ''' <summary>
    ''' Saves the key only when Decode yields exactly six characters. Because Decode pads to at
    ''' least six, longer results are rejected too.
    ''' </summary>
    Private Sub SaveLicenceKey()
        dim v_password as string =""

        v_password=decode()


        'Whether wrong password, program version, or licence expired we let them have a new password


            If v_password <> "" And Len(v_password) = 6 Then


            Dim regKey As RegistryKey
            ' The subkey is opened writable. When it is missing, it is created and reopened,
            ' because the writes below need a writable handle. Writing under LocalMachine normally
            ' needs administrator rights, and registry exceptions are not caught here.
            regKey = Registry.LocalMachine.OpenSubKey("Software\BRIVOVIA\LK", True)

            If regKey Is Nothing Then
                Registry.LocalMachine.CreateSubKey("Software\BRIVOVIA" & "\" & "LK")
                regKey = Registry.LocalMachine.OpenSubKey("Software\BRIVOVIA\LK", True)


            End If

            ' Stores the raw concatenated box texts, not the decoded value. LoadLicenceKey splits
            ' this string back into 4-character parts, so decoding happens again each time the key
            ' is used.
            regKey.SetValue("Pw", TextBox_CodePt1.Text & TextBox_CodePt2.Text & TextBox_CodePt3.Text & TextBox_CodePt4.Text & TextBox_CodePt5.Text)

                regKey.Close()
                regKey.Dispose()
            MessageBox.Show("Thank you for purchasing the CyreRia licence" & vbCrLf &
                            "The licence key entered has been accepted" & vbCrLf & vbCrLf &
                            "Please restart CyreRia for the changes to take effect",
                            "Licence key accepted",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)

            ' Runs only after the key has been written and the handle closed, so it can read the
            ' stored value.
            LicenceCheck()

        Else
            MessageBox.Show("The licence key entered is not valid, please retry",
                            "Licence key error",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Writes the current time as "Dlu" only for the customer version, and only when now is later
    ''' than gv_DateLastUsed. The stored value therefore only moves forward.
    ''' </summary>
    Private Sub SaveLastUsed()

        'This is a simple sub to prevent someone putting the clock backwards
        '  The more complex software has had the date stored in a secure
        '  database. We may just be a little cheeky, but we aren't the bad guys
        'ButRegistry can be deleted by the user meaning no date stored and care is needed

        If gv_CustomerVersion AndAlso Date.Now > CDate(gv_DateLastUsed) Then

                Dim regKey As RegistryKey
                regKey = Registry.LocalMachine.OpenSubKey("Software\BRIVOVIA\LK", True)

                If regKey Is Nothing Then
                    Registry.LocalMachine.CreateSubKey("Software\BRIVOVIA" & "\" & "LK")
                    regKey = Registry.LocalMachine.OpenSubKey("Software\BRIVOVIA\LK", True)

                End If

                regKey.SetValue("Dlu", Date.Now)
                regKey.Close()
                regKey.Dispose()

            End If

    End Sub

    ''' <summary>
    ''' Opens the key read-only and fills the five key boxes from "Pw" in 4-character slices. This
    ''' mirrors the concatenation in SaveLicenceKey. It also loads "Dlu" into gv_DateLastUsed for
    ''' SaveLastUsed to compare against. A missing key or value leaves the boxes and the date
    ''' unchanged.
    ''' </summary>
    Private Sub LoadLicenceKey()
        Dim regKey As RegistryKey
        Dim v_Password As String = ""

        regKey = Registry.LocalMachine.OpenSubKey("Software\BRIVOVIA\LK")
        If Not regKey Is Nothing Then
            If Not (regKey.GetValue("Pw") Is Nothing) Then
                v_Password = regKey.GetValue("Pw")

                TextBox_CodePt1.Text = VB.Mid(v_Password, 1, 4)
                TextBox_CodePt2.Text = VB.Mid(v_Password, 5, 4)
                TextBox_CodePt3.Text = VB.Mid(v_Password, 9, 4)
                TextBox_CodePt4.Text = VB.Mid(v_Password, 13, 4)
                TextBox_CodePt5.Text = VB.Mid(v_Password, 17, 4)

            End If

            If Not (regKey.GetValue("Dlu") Is Nothing) Then
                gv_DateLastUsed = regKey.GetValue("Dlu")
            End If

            regKey.Close()
            regKey.Dispose()

        End If

    End Sub

#End Region

#Region "Miscellaneous Routines"

    Private Sub Button_GotoLineNumber_Click(sender As Object, e As EventArgs) Handles Button_GotoLineNumber.Click

        'Move to specified line number on the debug tab

        Dim v_Line As Int32 = NumericUpDown_GotoLineNumber.Value - 1
        ' The spinner is 1-based and the list is 0-based, so the value is reduced by one and
        ' clamped to the list range. An empty list gives −1, which clears the selection.
        If v_Line < 0 Then v_Line = 0
        If v_Line > ListBox_Results.Items.Count - 1 Then v_Line = ListBox_Results.Items.Count - 1
        ListBox_Results.SelectedIndex = v_Line

    End Sub

    ''' <summary>
    ''' Clears only the key boxes. The registry copy stays until a new key is saved.
    ''' </summary>
    Private Sub Button_Settings_Clear_Click(sender As Object, e As EventArgs) Handles Button_Settings_Clear.Click
        TextBox_CodePt1.Text = ""
        TextBox_CodePt2.Text = ""
        TextBox_CodePt3.Text = ""
        TextBox_CodePt4.Text = ""
        TextBox_CodePt5.Text = ""
    End Sub
#End Region

#Region "View File"

    Private Sub ComboBox_View_FileToDisplay_DragEnter(sender As Object, e As DragEventArgs) Handles ComboBox_View_FileToDisplay.DragEnter

        ' Only file drops are accepted, so the DragDrop handler never sees other data formats.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If


    End Sub
    Private Sub Combobox_View_FileToDisplay_DragDrop(sender As Object, e As DragEventArgs) Handles ComboBox_View_FileToDisplay.DragDrop

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only the first dropped path is used. The percentage and offset are reset so the file
            ' opens at its start.
            Dim filePaths As String() = e.Data.GetData(DataFormats.FileDrop)
            ComboBox_View_FileToDisplay.Text = filePaths(0)
            NumericUpDown_View_FileToDisplay.Value = 0
            gv_ViewOffset = 0
            Call ViewFileToDisplay()
        End If

    End Sub

    ''' <summary>
    ''' Reads up to 200000 bytes starting at gv_ViewOffset into a 200001-byte buffer and shows them
    ''' as ASCII text. Bytes above 127 appear as "?". The inner Try always closes the stream. The
    ''' outer Try reports files that cannot be opened.
    ''' </summary>
    Private Sub View_FileToDisplay()

        Dim v_File As String = ReturnCorrectFileName(ComboBox_View_FileToDisplay.Text)

        Dim v_ViewHex(200000) As Byte 'byte(0 to 200000)
        Dim s As Stream

        Try

            s = New FileStream(v_File, FileMode.Open, FileAccess.Read)

            Try 'Avoids most of the annoying dialog box saying cannot read beyond end of steam (record length bytes)

                s.Seek(gv_ViewOffset, SeekOrigin.Begin) 'Move to area to display
                ' Read may return fewer bytes than requested near the end of the file. Bytes after
                ' the data read keep their initial zero value.
                s.Read(v_ViewHex, 0, 200000) 'Load 200000 bytes or less

                RichTextBox_ViewFileToDisplay.Text = System.Text.Encoding.ASCII.GetString(v_ViewHex) 'Encode text into richtextbox
                Label_Start_Char_Actual_Position.Text = gv_ViewOffset 'Where are we going to display the file
                ' Clears the position so the next ViewFileToDisplay uses the percentage box
                ' instead of a stale position.
                NumericUpDown_View_Position.Text = 0 'Where are we in the file, so we know when to stop reading more lines

            Catch
                MsgBox("Error accessing the file")
            Finally
                s.Close()
                s.Dispose()
            End Try

        Catch
            MsgBox("Error accessing the file - it may be in use by another process")
        End Try

        ' Puts the view back at the start of the new text, since the caret was just reset.
        RichTextBox_ViewFileToDisplay.SelectionLength = 0
        RichTextBox_ViewFileToDisplay.ScrollToCaret()


        ' Add the filename to the combo box
        If ComboBox_View_FileToDisplay.Text <> "" Then Call AddDropDownItem(ComboBox_View_FileToDisplay)

    End Sub
    Private Sub Button_ViewFileToDisplay_Click(sender As Object, e As EventArgs) Handles Button_ViewFileToDisplay.Click
        Call ViewFileToDisplay()
    End Sub

    ''' <summary>
    ''' Turns the percentage box into a byte offset, then loads that window. For example, a
    ''' 1,000,000-byte file at 50% gives offset 500000. At 100% the offset equals the size, so
    ''' 200000 is taken off to show the last window, 800000. A 50000-byte file at 100% gives a
    ''' negative offset, which is clamped to 0. Files of size 0 or missing files do nothing.
    ''' </summary>
    Private Sub ViewFileToDisplay()

        Dim v_File As String = ReturnCorrectFileName(ComboBox_View_FileToDisplay.Text)
        Dim v_FileSize As Int64 = GetFileSize(v_File)
        If v_FileSize > 0 Then

            gv_ViewOffset = 0
            ' A non-zero position left by an earlier step is first converted to a percentage of
            ' the file size, which then decides the offset.
            If NumericUpDown_View_Position.Text > 0 Then
                NumericUpDown_View_FileToDisplay.Value = NumericUpDown_View_Position.Text / v_FileSize * 100
            End If

            If NumericUpDown_View_FileToDisplay.Value > 0 Then
                gv_ViewOffset = Int(v_FileSize * (NumericUpDown_View_FileToDisplay.Value / 100))
            End If

            If gv_ViewOffset >= v_FileSize Then gv_ViewOffset = gv_ViewOffset - 200000
            If gv_ViewOffset < 0 Then gv_ViewOffset = 0

            Call View_FileToDisplay()

            ' Pretty formatting runs before the line estimate, so the estimate measures the text
            ' as displayed.
            If CheckBox_ViewAutoPretty.Checked Then Call ViewPretty_Click()

            Call GuessLineCount(RichTextBox_ViewFileToDisplay.Text, Chr(13), v_FileSize)

        End If

    End Sub

    ''' <summary>
    ''' Counts line feeds in the displayed text and estimates the file's line count. It divides the
    ''' file size by the average characters per line plus 0.5. For example, 100 line feeds with the
    ''' last at index 4999 give 5000/100 = 50, and a 1,000,000-byte file gives Int(1,000,000/50.5) =
    ''' 19801. Text with no line feeds leaves the estimate at 0.
    ''' </summary>
    Private Sub GuessLineCount(ByVal v_text As Object, ByVal v_char As Object, ByVal v_filesize As Object)

        Dim v_count_lines As Int32 = 0
        Dim v_count_chars As Int64
        Dim v_pos As Int32
        Dim v_last_pos As Int32 = 0
        Dim v_chars_formatted As Int32 = 0 'For when pretty is used

        v_count_chars = 0
        Do
            v_pos = v_text.indexof(vbLf, v_last_pos)

            If v_pos > -1 Then
                v_count_lines = v_count_lines + 1
                v_last_pos = v_pos + 1
                ' Keeps the position just past the last line feed, so a partial last line is left
                ' out of the average.
                v_chars_formatted = v_pos + 1 'If pretty chosen must record the last cr/lf to measure the true non-cr/if char count

            End If

        Loop While v_pos > -1

        If v_count_lines > 0 Then v_count_chars = Int(v_filesize / ((v_chars_formatted / v_count_lines) + 0.5))

        Label_View_DisplayedLinesCount.Text = v_count_lines
        Label_View_LinesGuessCount.Text = v_count_chars

    End Sub

    Private Sub Button_View_LinesActual_Click(sender As Object, e As EventArgs) Handles Button_View_LinesActual.Click
        Call ActualLineCount(ComboBox_View_FileToDisplay.Text)
    End Sub

    ''' <summary>
    ''' Counts every line of the file by streaming it with File.ReadLines, which accepts CR, LF or
    ''' CRLF endings and counts a final unterminated line. The raw combo text is used, so a path
    ''' that does not exist gives 0.
    ''' </summary>
    Private Sub ActualLineCount(v_FiletoDisplay)

        'Calculate how many lines there are in this file

        Dim v_count_lines As Int64 = 0

        If System.IO.File.Exists(v_FiletoDisplay) Then

            'Simple way of displaying how it is busy, and then counting the lines
            'It takes around half second to count a million lines
            Button_View_LinesActual.Visible = False
            Call DoEvents() 'without sleep and doevents the screen does not refresh before the line count has calculated
            v_count_lines = IO.File.ReadLines(v_FiletoDisplay).Count 'Read the file and count the number of carriage returns
            Call DoEvents()
            Button_View_LinesActual.Visible = True

        End If

        Label_View_LinesActualCount.Text = v_count_lines

    End Sub

    ''' <summary>
    ''' Moves the window forward by one buffer. When that would start at or past the end, it steps
    ''' back. The percentage box is then set from the new offset, and ViewFileToDisplay recomputes
    ''' the offset from that percentage. For example, 0 → 200000 in a 1,000,000-byte file sets 20%,
    ''' which gives Int(1,000,000 × 0.2) = 200000.
    ''' </summary>
    Private Sub Button_ViewPageDown_Click(sender As Object, e As EventArgs) Handles Button_ViewPageDown.Click

        Dim v_File As String = ReturnCorrectFileName(ComboBox_View_FileToDisplay.Text)
        Dim v_FileSize As Int64 = GetFileSize(v_File)

        If v_FileSize > 0 Then

            gv_ViewOffset = gv_ViewOffset + 200000 'Note this is 199999 characters or less as strings count from 1 and not 0
            If gv_ViewOffset >= v_FileSize Then gv_ViewOffset = gv_ViewOffset - 200000
            If gv_ViewOffset < 0 Then gv_ViewOffset = 0

            NumericUpDown_View_FileToDisplay.Value = gv_ViewOffset / v_FileSize * 100

            Call ViewFileToDisplay()


        End If

    End Sub

    ''' <summary>
    ''' Moves the window back by one buffer, clamping at 0. The percentage box then decides the
    ''' final offset in ViewFileToDisplay, as in page down.
    ''' </summary>
    Private Sub Button_ViewPageUp_Click(sender As Object, e As EventArgs) Handles Button_ViewPageUp.Click
        Dim v_File As String = ReturnCorrectFileName(ComboBox_View_FileToDisplay.Text)
        Dim v_FileSize As Int64 = GetFileSize(v_File)

        If v_FileSize > 0 Then

            gv_ViewOffset = gv_ViewOffset - 200000 'Note this is 199999 characters or less as strings count from 1 and not 0
            If gv_ViewOffset >= v_FileSize Then gv_ViewOffset = gv_ViewOffset - 200000
            If gv_ViewOffset < 0 Then gv_ViewOffset = 0

            NumericUpDown_View_FileToDisplay.Value = gv_ViewOffset / v_FileSize * 100

            Call ViewFileToDisplay()


        End If

    End Sub

    ''' <summary>
    ''' Shows the last window, then moves the caret to the end of the text so the view scrolls to
    ''' the final bytes.
    ''' </summary>
    Private Sub Button_ViewEnd_Click(sender As Object, e As EventArgs) Handles Button_ViewEnd.Click
        NumericUpDown_View_FileToDisplay.Value = 100
        Call ViewFileToDisplay()
        RichTextBox_ViewFileToDisplay.SelectionStart = RichTextBox_ViewFileToDisplay.Text.Length
        RichTextBox_ViewFileToDisplay.ScrollToCaret()

    End Sub

    Private Sub Button_ViewStart_Click(sender As Object, e As EventArgs) Handles Button_ViewStart.Click
        NumericUpDown_View_FileToDisplay.Value = 0
        Call ViewFileToDisplay()
    End Sub

    ''' <summary>
    ''' Opens the file browser only when this click comes within 500 ms of the previous one.
    ''' gv_LastMouseClick is shared with the edit combo, so a quick click on either combo counts. An
    ''' empty browser result leaves the text unchanged.
    ''' </summary>
    Private Sub ComboBox_View_FileToDisplay_MouseClick(sender As Object, e As EventArgs) Handles ComboBox_View_FileToDisplay.MouseClick

        Dim v_return As String

        'A single mouse click and then hold results in a multiple mouseclick due to the mouse auto repeat function
        '  when the mouse is held down, so we use the time of the last click

        If Date.Now.AddMilliseconds(-500) < gv_LastMouseClick Then

            'Add the file name to the combobox

            v_return = FileBrowser() 'Used to return filename or directory

            If v_return <> "" Then
                ComboBox_View_FileToDisplay.Text = v_return
            End If
        End If

        ' Updated on every click, including the one that opened the browser, so the timing always
        ' uses the latest click.
        gv_LastMouseClick = Date.Now


    End Sub

    ''' <summary>
    ''' Same timing rule as the view combo, using the shared gv_LastMouseClick, but it fills the
    ''' search file combo.
    ''' </summary>
    Private Sub ComboBox_Edit_FileToSearch_MouseClick(sender As Object, e As EventArgs) Handles ComboBox_Edit_FileToSearch.MouseClick

        Dim v_return As String

        'A single mouse click and then hold results in a multiple mouseclick due to the mouse auto repeat function
        '  when the mouse is held down, so we use the time of the last click

        If Date.Now.AddMilliseconds(-500) < gv_LastMouseClick Then

            'Add the file name to the combobox

            v_return = FileBrowser() 'Used to return filename or directory

            If v_return <> "" Then
                ComboBox_Edit_FileToSearch.Text = v_return
            End If
        End If

        gv_LastMouseClick = Date.Now


    End Sub
    Private Sub ListBox_Results_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ListBox_Results.SelectedIndexChanged
        ' Shows the 1-based line number. With no selection, SelectedIndex is −1, so the label
        ' shows 0.
        Label_File_Selected_Line_Number.Text = ListBox_Results.SelectedIndex + 1
    End Sub

    Private Sub Button_ViewPretty_Click(sender As Object, e As EventArgs) Handles Button_ViewPretty.Click
        Call ViewPretty_Click()

    End Sub

    ''' <summary>
    ''' Formats the displayed text by saving it to a file in the gv_folder subfolder, running
    ''' XMLFileCheck on that file and reading the same file back. Whatever that call leaves in the
    ''' file is what gets shown. If the file is missing afterwards, the box keeps its text.
    ''' </summary>
    Private Sub ViewPretty_Click()

        'Save text
        Dim v_textbox As String = "C:\FileFilter\" & gv_folder & "\Textbox.xml"
        Call Save_RichTextBox(RichTextBox_ViewFileToDisplay, v_textbox)

        'Pretty
        Call Me.XMLFileCheck(v_textbox, "") 'pretty text

        'Load text
        Dim sr As StreamReader

        If System.IO.File.Exists(v_textbox) Then
            sr = New StreamReader(v_textbox)
            RichTextBox_ViewFileToDisplay.Text = sr.ReadToEnd
            sr.Close()
            sr.Dispose()
            RichTextBox_ViewFileToDisplay.SelectionLength = 0
            RichTextBox_ViewFileToDisplay.ScrollToCaret()

        End If

    End Sub
    ''' <summary>
    ''' StreamWriter uses UTF-8 by default, so the text is written in that encoding, replacing any
    ''' earlier file.
    ''' </summary>
    Private Sub Save_RichTextBox(ByVal v_Text As RichTextBox, ByVal v_FileName As String)

        Dim sw As New StreamWriter(v_FileName, False) 'False = destructive overwrite
        sw.Write(v_Text.Text)
        sw.Close()
        sw.Dispose()

    End Sub

    ''' <summary>
    ''' The string is passed ByRef but only read, so the caller's value does not change.
    ''' </summary>
    Private Sub Save_Text(ByRef v_Text As String, ByVal v_FileName As String)

        Dim sw As New StreamWriter(v_FileName, False) 'False = destructive overwrite
        sw.Write(v_Text)
        sw.Close()
        sw.Dispose()

    End Sub

    ''' <summary>
    ''' The False turns off byte-order-mark detection, so the file is read with the reader's default
    ''' UTF-8 decoding. The whole content is returned through v_Text.
    ''' </summary>
    Private Sub Load_Text(ByRef v_Text As String, ByVal v_FileName As String)

        Dim sr As New StreamReader(v_FileName, False)
        v_Text = sr.ReadToEnd
        sr.Close()
        sr.Dispose()

    End Sub
#End Region

#Region "Count the types of data and the number of times each occurs"

    ''' <summary>
    ''' Counts how many times each distinct line occurs in the file and lists value and count in
    ''' ListBox_Results. Values go in v_str and counts in v_num at matching indexes from 1. Index 0
    ''' is unused. The longest line and the highest count set the column widths. Each line is found
    ''' by a linear scan, so the time grows with lines multiplied by distinct values.
    ''' </summary>
    Private Sub CountData(ByVal v_FileName As String)

        Dim v_str(100) As String
        Dim v_num(100) As Integer
        Dim v_numstr As String
        Dim v_num_prd As String
        Dim v_str_prd As String
        Dim v_count_match As Int16
        Dim v_count_rows_exist As Int32
        Dim v_loop As Int32
        Dim v_len As Int16
        Dim v_max_len As Int16
        Dim v_max_num As Int32
        Dim v_row_count As Int32
        Dim v_data As String = ""
        Dim v_str_total As String
        Dim v_num_total As String
        Dim sr As StreamReader
        Dim v_text As String = ""

        v_FileName = ReturnCorrectFileName(v_FileName)

        If System.IO.File.Exists(v_FileName) Then

            sr = New StreamReader(v_FileName)

            Do
                v_text = sr.ReadLine

                If Len(v_text) > v_max_len Then v_max_len = Len(v_text)
                v_count_rows_exist = v_str.Count - 1
                v_count_match = 0

                For v_loop = 1 To v_count_rows_exist
                    ' The first empty slot marks the end of the stored values. On a miss, v_loop
                    ' is left pointing at that free slot, ready for the code below.
                    If v_str(v_loop) = "" Then Exit For
                    If v_str(v_loop) = v_text Then
                        v_num(v_loop) = v_num(v_loop) + 1
                        If v_num(v_loop) > v_max_num Then v_max_num = v_num(v_loop)
                        v_count_match = 1
                        Exit For
                    End If
                Next

                ' When the first free slot is the last index, both arrays grow by 100 together,
                ' keeping values and counts paired by index, and the value takes that slot.
                If v_count_match = 0 Then
                    If v_loop = v_count_rows_exist Then
                        v_count_rows_exist = v_count_rows_exist + 100
                        ReDim Preserve v_str(v_count_rows_exist)
                        ReDim Preserve v_num(v_count_rows_exist)
                    End If
                    If v_loop < v_count_rows_exist Then
                        v_str(v_loop) = v_text
                        v_num(v_loop) = 1
                    End If
                End If

            Loop Until sr.EndOfStream

            sr.Close()
            sr.Dispose()

        End If

        ' Growth always leaves the last slot empty, so this loop stops at the empty-slot check
        ' before going past the array's end.
        v_count_rows_exist = v_str.Count 'exist
        ListBox_Results.Items.Clear()
        ' The count column width is the number of digits in the largest count. For example, a
        ' largest count of 1234 gives 4.
        v_len = Len(v_max_num.ToString)

        For v_loop = 1 To v_count_rows_exist

            If v_str(v_loop) = "" Then Exit For

            v_row_count = v_row_count + v_num(v_loop)
            ' Right-aligning both columns to fixed widths makes text order match numeric order for
            ' counts. For example, " 9" sorts before "10".
            v_str_prd = v_str(v_loop).PadLeft(v_max_len, " ")
            v_numstr = v_num(v_loop).ToString.PadLeft(v_len, " ")

            ' The leading column is the one the sort orders by, so "sort by count" puts the count
            ' first.
            If ComboBox_CountDataBy.Text = "sort by count" Then
                ListBox_Results.Items.Add(v_numstr & " = " & v_str_prd)
            Else
                ListBox_Results.Items.Add(v_str_prd & " = " & v_numstr)
            End If

        Next

        ' The header and total are added only after the sort call, so they end up first and last.
        Call File_Sort_Results_Click() 'Sorts all items except the first two
        v_num_prd = "Count".PadLeft(v_len, " ")
        v_str_prd = "Data".PadLeft(v_max_len, " ")
        v_str_total = "Total count".PadLeft(v_max_len, " ")
        ' The total is the sum of all counts, which is the number of lines read.
        v_num_total = v_row_count.ToString.PadLeft(v_len, " ")

        If ComboBox_CountDataBy.Text = "sort by count" Then

            ListBox_Results.Items.Insert(0, v_num_prd & " = " & v_str_prd)
            ListBox_Results.Items.Add(v_num_total & " = " & v_str_total)

        Else

            ListBox_Results.Items.Insert(0, v_str_prd & " = " & v_num_prd)
            ListBox_Results.Items.Add(v_str_total & " = " & v_num_total)

        End If

    End Sub
    Private Sub CheckBox_CountData_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_CountData.CheckedChanged
        ' The sort choice is shown only while counting is enabled.
        If CheckBox_CountData.Checked Then
            ComboBox_CountDataBy.Visible = True

        Else
            ComboBox_CountDataBy.Visible = False
        End If
    End Sub

    Private Sub CheckBox_ResultsOnSingleLine_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_ResultsOnSingleLine.CheckedChanged
        If CheckBox_ResultsOnSingleLine.Checked Then
            CheckBox_OneRecordPerLine.Visible = True
        Else
            ' Unchecking also clears the dependent option, so a hidden option cannot stay switched
            ' on.
            CheckBox_OneRecordPerLine.Visible = False
            CheckBox_OneRecordPerLine.Checked = False
        End If

    End Sub

    Private Sub Button_Clear_Additional_Phrase_Click(sender As Object, e As EventArgs) Handles Button_Clear_Additional_Phrase.Click

        ' While recording, the action name is written to the macro before the work is done. The
        ' work sits in a separate routine, so it can run without this recording step.
        If gv_macro_record Then
            Call Macro_Output_Button("Clear_Additional_Phrase_Click")
        End If

        Call Clear_Additional_Phrase_Click()

    End Sub

    Private Sub Clear_Additional_Phrase_Click()

        Call DeleteDropDownItem(ComboBox_Additional_Phrase)

    End Sub

    Private Sub Button_Clear_Additional_Phrase1_Click(sender As Object, e As EventArgs) Handles Button_Clear_Additional_Phrase1.Click

        ' Same recording step as the other phrase clear button, using its own action name.
        If gv_macro_record Then
            Call Macro_Output_Button("Clear_Additional_Phrase1_Click")
        End If

        Call Clear_Additional_Phrase1_Click()

    End Sub

    Private Sub Clear_Additional_Phrase1_Click()

        Call DeleteDropDownItem(ComboBox_Additional_Phrase1)

    End Sub

    Private Sub Button_Display_Options_Hide_Click(sender As Object, e As EventArgs) Handles Button_Display_Options_Hide.Click
        Panel_Display_Options.Visible = False

    End Sub

    Private Sub Button_Display_Options_Show_Click(sender As Object, e As EventArgs) Handles Button_Display_Options_Show.Click
        Panel_Display_Options.Visible = True

    End Sub

    Private Sub Button_Display_Records_Show_Click(sender As Object, e As EventArgs) Handles Button_Display_Records_Show.Click
        Panel_Display_Records.Visible = True

    End Sub

    Private Sub Button_Display_Records_Hide_Click(sender As Object, e As EventArgs) Handles Button_Display_Records_Hide.Click
        Panel_Display_Records.Visible = False

    End Sub
#End Region

#Region "Macro routines"
    Private Sub PlayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlayToolStripMenuItem.Click

        ' Shows the play controls first, then sets the flag that a play was requested.
        Call Macro_Groupbox("Play")
        gv_macro_play_clicked = True

    End Sub

    Private Sub RecordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecordToolStripMenuItem.Click

        ' The menu text holds the recording state, so one item both starts and stops recording.
        If RecordToolStripMenuItem.Text = "Record" Then
            Call Macro_Record_Click()
            RecordToolStripMenuItem.Text = "Stop recording"
        Else
            Call Macro_Stop_Click()
            RecordToolStripMenuItem.Text = "Record"
        End If

    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click

        ' The edit and record flags are set before Macro_Record_Click starts, so it runs in edit
        ' mode. The Edit item is hidden and the Record text changed so the next Record click stops
        ' the session.
        gv_macro_edit = True
        gv_macro_record = True
        gv_RecordChosenMacro = False
        Textbox_Next_Button.Text = ""
        Textbox_Next_Button.Visible = True
        Call Macro_Record_Click()
        EditToolStripMenuItem.Visible = False
        RecordToolStripMenuItem.Text = "Stop recording"
        Call Macro_Groupbox("Play")

    End Sub
    Private Sub ExploreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExploreToolStripMenuItem.Click

        Dim v_path As String = "C:\FileFilter\Macros"
        ' Explorer is started only when the macro folder exists.
        If System.IO.Directory.Exists(v_path) Then
            System.Diagnostics.Process.Start("Explorer.exe", v_path)
        End If

    End Sub

    Private Sub ResetAllFieldsToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ResetAllFieldsToolStripMenuItem.Click

        ' Recorded first so a macro can replay the reset, then the fields are reset.
        If gv_macro_record Then
            Call Macro_Output_Button("ResetAllFields_Click")
        End If

        Call ResetAllFields_Click()
    End Sub

#End Region

End Class
