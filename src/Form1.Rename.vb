' Renames files in the folder typed in TextBox_Directory_Name in three ways: keeping only the
' digits of each name, swapping one extension for another, or trimming each name to a length. It
' also rewrites the search list through Convert_To_ISBN10, Convert_To_ISBN13 or
' Remove_Non_Numeric_Chars. Each rename routine takes a Boolean: False only lists planned
' "Rename:" lines in ListBox_Rename_Files, while True calls File.Move and lists "Renamed:" or
' "Failed:" with the error text. When the folder exists, each routine runs between
' Working_RenamingOn and Working_RenamingOff. The combo box helpers keep a most-recent-first
' history held to at most 40 entries, and a sorted list for macros.
Imports System.IO
Imports System.Xml.XPath
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Macro Variables

#Region "Rename"
    ''' <summary>
    ''' For every file matching the mask, keeps only the digits of the name before the extension.
    ''' The new name is uppercase, and the extension is kept. Files whose name would not change, or
    ''' would become empty, are left out of both the preview and the rename.
    ''' </summary>
    Private Sub Remove_Non_Numeric_Click(v_Rename As Boolean)
        'This will get files and rename then

        If Directory.Exists(TextBox_Directory_Name.Text) Then
            Working_RenamingOn()

            Dim v_File_Array() As FileInfo
            Dim v_Position As Int16
            Dim v_FileName_Character As Char
            Dim v_Directory As New IO.DirectoryInfo(TextBox_Directory_Name.Text)

            ' Writing the mask back into the text box means the user sees what was searched. For
            ' example, "txt" becomes "*.txt".
            If Not Microsoft.VisualBasic.Left(TextBox_Rename_File_Suffix_Types.Text, 2) = "*." Then
                TextBox_Rename_File_Suffix_Types.Text = "*." & TextBox_Rename_File_Suffix_Types.Text
            End If

            v_File_Array = v_Directory.GetFiles(TextBox_Rename_File_Suffix_Types.Text)

            Dim v_Directory_Name As String = TextBox_Directory_Name.Text

            ListBox_Rename_Files.Items.Clear()
            ' The trailing backslash lets the folder path and a file name be joined directly when
            ' building File.Move paths.
            If Not Microsoft.VisualBasic.Right(v_Directory_Name, 1) = "\" Then
                v_Directory_Name = v_Directory_Name & "\"
            End If
            ListBox_Rename_Files.Items.Add("Directory: " & v_Directory_Name)

            For Each Filedata As FileInfo In v_File_Array
                Dim found As Boolean = False
                Dim v_Trimmmed_File_Name As String
                Dim v_Extension As String

                v_Position = 0
                Dim v_Original_File_Name As String = GetFileName(Filedata.Name)
                ' The scan starts at the full length but decrements before its first check, so the
                ' last character of the name is never tested as the dot.
                v_Position = Len(Filedata.Name)

                ' The loop scans back from the end of the name for its last dot. For "AB12.txt" it
                ' stops at position 5. A name without one, which the mask "*." matches, ends at
                ' the position past its end, so its extension is empty.
                Do
                    v_Position = v_Position - 1
                    If v_Position < 1 Then
                        v_Position = Len(v_Original_File_Name) + 1
                        found = True
                    End If
                    If (Mid(v_Original_File_Name, v_Position, 1) = ".") Then
                        found = True
                    End If
                Loop Until found = True

                Dim v_Extension_length As Int16
                ' The length counts the dot. For "AB12.txt" with the dot at 5 it is 8 - 5 + 1 = 4,
                ' giving ".TXT". In the no-dot case the position is one past the end, which gives
                ' 0.
                v_Extension_length = Len(v_Original_File_Name) - v_Position + 1

                ' Both the extension and the base name are uppercased, so every renamed file comes
                ' out uppercase even if only its digits changed.
                v_Extension = Microsoft.VisualBasic.Right(UCase(v_Original_File_Name), v_Extension_length)
                v_Trimmmed_File_Name = ""
                Dim v_File_Name_Without_Extension As String = UCase(Microsoft.VisualBasic.Left(v_Original_File_Name, Len(v_Original_File_Name) - v_Extension_length))

                For v_Cnt As Integer = 1 To Len(v_File_Name_Without_Extension)
                    v_FileName_Character = Mid(v_File_Name_Without_Extension, v_Cnt, 1)
                    ' ASCII codes 48 to 57 are the characters 0 to 9. Any other character, letters
                    ' and spaces included, is dropped.
                    If Asc(v_FileName_Character) > 47 And Asc(v_FileName_Character) < 58 Then
                        v_Trimmmed_File_Name = v_Trimmmed_File_Name & v_FileName_Character
                    End If
                Next
                ' For example, "AB12.txt" gives base "AB12" and digits "12", so it becomes
                ' "12.TXT". A base of "1234" equals its digits and is skipped, and "ABC" yields ""
                ' and is skipped.
                If Not v_File_Name_Without_Extension = v_Trimmmed_File_Name And Not v_Trimmmed_File_Name = "" Then
                    v_File_Name_Without_Extension += v_Extension
                    v_Trimmmed_File_Name += v_Extension
                    If v_Rename = False Then
                        ListBox_Rename_Files.Items.Add("Rename: " & v_Original_File_Name & "    To: " & v_Trimmmed_File_Name)
                    End If

                    If v_Rename Then
                        Try
                            File.Move(v_Directory_Name & v_Original_File_Name, v_Directory_Name & v_Trimmmed_File_Name)
                            ListBox_Rename_Files.Items.Add("Renamed: " & v_Original_File_Name & "    To: " & v_Trimmmed_File_Name)
                        Catch ex As Exception
                            ListBox_Rename_Files.Items.Add("Failed: " & v_Original_File_Name & "    To: " & v_Trimmmed_File_Name)
                            ListBox_Rename_Files.Items.Add("Error " & ex.Message)
                        End Try
                    End If
                End If
            Next
            ' After any scan of an existing folder the action button is shown, so it appears once
            ' a preview has run.
            Button_Remove_Non_Numeric.Visible = True
            Working_RenamingOff()
        Else
            ' A missing folder hides the action button and leaves the list box as it was.
            Button_Remove_Non_Numeric.Visible = False
        End If
    End Sub

    Private Sub Button_Change_File_Suffix_Types_Click(sender As System.Object, e As System.EventArgs) Handles Button_Change_File_Suffix_Types.Click
        ' The string "True" converts implicitly to the Boolean parameter, so this runs the real
        ' rename. The preview handler passes "False".
        Change_File_Suffix_Types_Click("True")
    End Sub
    Private Sub Button_Preview_Change_File_Suffix_Types_Click(sender As System.Object, e As System.EventArgs) Handles Button_Preview_Change_File_Suffix_Types.Click
        Change_File_Suffix_Types_Click("False")
    End Sub
    ''' <summary>
    ''' Replaces the extension of every file matching the From mask with the To suffix, keeping the
    ''' base name in its original case. For example, From "jpg" and To "jpeg" turn "photo.jpg" into
    ''' "photo.jpeg". Unlike the other two routines, every matched file is listed or moved, with no
    ''' check for an unchanged name.
    ''' </summary>
    Private Sub Change_File_Suffix_Types_Click(v_Rename As Boolean)
        'This will get files and rename then

        If Directory.Exists(TextBox_Directory_Name.Text) Then
            Working_RenamingOn()

            Dim v_File_Array() As FileInfo
            Dim v_Position As Int16
            Dim v_Directory As New IO.DirectoryInfo(TextBox_Directory_Name.Text)

            If Not Microsoft.VisualBasic.Left(TextBox_Rename_From_File_Suffix_Types.Text, 2) = "*." Then
                TextBox_Rename_From_File_Suffix_Types.Text = "*." & TextBox_Rename_From_File_Suffix_Types.Text
            End If

            ' Only a leading dot is added, so "jpeg" becomes ".jpeg", while a value already
            ' starting with "." is kept as typed.
            If Not Microsoft.VisualBasic.Left(TextBox_Rename_To_File_Suffix_Types.Text, 1) = "." Then
                TextBox_Rename_To_File_Suffix_Types.Text = "." & TextBox_Rename_To_File_Suffix_Types.Text
            End If

            v_File_Array = v_Directory.GetFiles(TextBox_Rename_From_File_Suffix_Types.Text)

            Dim v_Directory_Name As String = TextBox_Directory_Name.Text

            ' A wildcard suffix, or an empty one (now a lone dot), is refused. In that case
            ' nothing is listed or renamed, and the action button is hidden.
            If TextBox_Rename_To_File_Suffix_Types.Text.IndexOf("*.*") = -1 And Not TextBox_Rename_To_File_Suffix_Types.Text = "." Then

                ListBox_Rename_Files.Items.Clear()
                If Not Microsoft.VisualBasic.Right(v_Directory_Name, 1) = "\" Then
                    v_Directory_Name = v_Directory_Name & "\"
                End If
                ListBox_Rename_Files.Items.Add("Directory: " & v_Directory_Name)

                ' The suffix is read once, after it has been normalised, and the same value is
                ' applied to every file.
                Dim v_Rename_Change_File_To As String = TextBox_Rename_To_File_Suffix_Types.Text

                For Each Filedata As FileInfo In v_File_Array
                    Dim found As Boolean = False
                    Dim v_Replace_File_Name As String
                    Dim v_Extension As String
                    v_Position = 0
                    Dim v_Original_File_Name As String = GetFileName(Filedata.Name)
                    v_Position = Len(Filedata.Name)

                    ' A name without a dot has an empty extension, as in Remove_Non_Numeric_Click.
                    Do
                        v_Position = v_Position - 1
                        If v_Position < 1 Then
                            v_Position = Len(v_Original_File_Name) + 1
                            found = True
                        End If
                        If Mid(v_Original_File_Name, v_Position, 1) = "." Then
                            found = True
                        End If
                    Loop Until found = True

                    Dim v_extension_length As Int16
                    v_extension_length = Len(v_Original_File_Name) - v_Position + 1

                    v_Extension = Microsoft.VisualBasic.Right(UCase(v_Original_File_Name), v_extension_length)
                    v_Replace_File_Name = ""
                    ' The original extension is cut off by its length, and the new suffix is
                    ' appended as typed, not uppercased.
                    v_Replace_File_Name = Microsoft.VisualBasic.Left(v_Original_File_Name, Len(v_Original_File_Name) - v_extension_length) & v_Rename_Change_File_To
                    If v_Rename = False Then
                        ListBox_Rename_Files.Items.Add("Rename: " & v_Original_File_Name & "    To: " & v_Replace_File_Name)
                    End If

                    If v_Rename Then
                        Try
                            File.Move(v_Directory_Name & v_Original_File_Name, v_Directory_Name & v_Replace_File_Name)
                            ListBox_Rename_Files.Items.Add("Renamed: " & v_Original_File_Name & "    To: " & v_Replace_File_Name)
                        Catch ex As Exception
                            ListBox_Rename_Files.Items.Add("Failed: " & v_Original_File_Name & "    To: " & v_Replace_File_Name)
                            ListBox_Rename_Files.Items.Add("Error " & ex.Message)
                        End Try
                    End If
                Next
                ' Unlike Remove_Non_Numeric_Click, a missing folder changes nothing here: the
                ' button and list keep their state.
                Button_Change_File_Suffix_Types.Visible = True
            Else
                Button_Change_File_Suffix_Types.Visible = False
            End If
            ' This runs whether the suffix was accepted or refused, so every Working_RenamingOn in
            ' this routine is matched.
            Working_RenamingOff()
        End If
    End Sub
    Private Sub Button_Trim_File_Name_Click(sender As System.Object, e As System.EventArgs) Handles Button_Trim_File_Name.Click
        Trim_File_Name_Click("True")
    End Sub
    Private Sub Button_Preview_Trim_File_Name_Click(sender As System.Object, e As System.EventArgs) Handles Button_Preview_Trim_File_Name.Click
        Trim_File_Name_Click("False")
    End Sub
    ''' <summary>
    ''' Shortens the uppercased base name of each matching file using the count in
    ''' NumericUpDown_Trim_File_Name_Length and the mode in ComboBox_Trim_File_Name, then puts back
    ''' the uppercased extension. Only names longer than the count are changed.
    ''' </summary>
    Private Sub Trim_File_Name_Click(v_Rename As Boolean)
        'Trim File Name
        'This will get files and rename then
        If Directory.Exists(TextBox_Directory_Name.Text) Then
            Working_RenamingOn()

            Dim v_File_Array() As FileInfo
            Dim v_Position As Int16
            Dim v_Directory As New IO.DirectoryInfo(TextBox_Directory_Name.Text)

            If Not Microsoft.VisualBasic.Left(TextBox_Trim_File_Suffix_Types.Text, 2) = "*." Then
                TextBox_Trim_File_Suffix_Types.Text = "*." & TextBox_Trim_File_Suffix_Types.Text
            End If

            v_File_Array = v_Directory.GetFiles(TextBox_Trim_File_Suffix_Types.Text)

            Dim v_Directory_Name As String = TextBox_Directory_Name.Text

            ListBox_Rename_Files.Items.Clear()
            If Not Microsoft.VisualBasic.Right(v_Directory_Name, 1) = "\" Then
                v_Directory_Name = v_Directory_Name & "\"
            End If
            ListBox_Rename_Files.Items.Add("Directory: " & v_Directory_Name)

            For Each Filedata As FileInfo In v_File_Array
                Dim found As Boolean = False
                Dim v_Trimmmed_File_Name As String
                Dim v_Extension As String
                Dim v_File_Name_Without_Extension As String

                v_Position = 0
                Dim v_Original_File_Name As String = GetFileName(Filedata.Name)
                v_Position = Len(Filedata.Name)

                ' A name without a dot has an empty extension, as in Remove_Non_Numeric_Click.
                Do
                    v_Position = v_Position - 1
                    If v_Position < 1 Then
                        v_Position = Len(v_Original_File_Name) + 1
                        found = True
                    End If
                    If Mid(v_Original_File_Name, v_Position, 1) = "." Then
                        found = True
                    End If
                Loop Until found = True

                Dim v_Extension_length As Int16
                v_Extension_length = Len(v_Original_File_Name) - v_Position + 1

                v_Extension = Microsoft.VisualBasic.Right(UCase(v_Original_File_Name), v_Extension_length)
                v_Trimmmed_File_Name = ""

                v_File_Name_Without_Extension = UCase(Microsoft.VisualBasic.Left(v_Original_File_Name, Len(v_Original_File_Name) - v_Extension_length))
                ' For example, with count 5 the base "ABCDEFGH" has length 8 > 5. "Left" drops
                ' five from the left, giving "FGH". "Right" drops five from the right, giving
                ' "ABC". "Keep L" gives "ABCDE" and "Keep R" gives "DEFGH".
                If Len(v_File_Name_Without_Extension) > NumericUpDown_Trim_File_Name_Length.Value Then
                    If ComboBox_Trim_File_Name.Text = "Left" Then
                        v_Trimmmed_File_Name = Microsoft.VisualBasic.Right(v_File_Name_Without_Extension, Len(v_File_Name_Without_Extension) - NumericUpDown_Trim_File_Name_Length.Value)
                    End If
                    If ComboBox_Trim_File_Name.Text = "Right" Then
                        v_Trimmmed_File_Name = Microsoft.VisualBasic.Left(v_File_Name_Without_Extension, Len(v_File_Name_Without_Extension) - NumericUpDown_Trim_File_Name_Length.Value)
                    End If
                    If ComboBox_Trim_File_Name.Text = "Keep L" Then
                        v_Trimmmed_File_Name = Microsoft.VisualBasic.Left(v_File_Name_Without_Extension, NumericUpDown_Trim_File_Name_Length.Value)
                    End If
                    If ComboBox_Trim_File_Name.Text = "Keep R" Then
                        v_Trimmmed_File_Name = Microsoft.VisualBasic.Right(v_File_Name_Without_Extension, NumericUpDown_Trim_File_Name_Length.Value)
                    End If
                Else
                    ' A name no longer than the count is kept as is. It then equals the base and
                    ' is skipped by the test below.
                    v_Trimmmed_File_Name = v_File_Name_Without_Extension
                End If

                ' Combo text matching none of the four modes leaves the trimmed name empty, so no
                ' file is touched.
                If Not v_File_Name_Without_Extension = v_Trimmmed_File_Name And Not v_Trimmmed_File_Name = "" Then
                    v_File_Name_Without_Extension += v_Extension
                    v_Trimmmed_File_Name += v_Extension
                    If v_Rename = False Then
                        ListBox_Rename_Files.Items.Add("Rename: " & v_Original_File_Name & "    To: " & v_Trimmmed_File_Name)
                    End If

                    If v_Rename Then
                        Try
                            File.Move(v_Directory_Name & v_Original_File_Name, v_Directory_Name & v_Trimmmed_File_Name)
                            ListBox_Rename_Files.Items.Add("Renamed: " & v_Original_File_Name & "    To: " & v_Trimmmed_File_Name)
                        Catch ex As Exception
                            ListBox_Rename_Files.Items.Add("Failed: " & v_Original_File_Name & "    To: " & v_Trimmmed_File_Name)
                            ListBox_Rename_Files.Items.Add("Error " & ex.Message)
                        End Try
                    End If
                End If
            Next
            Button_Trim_File_Name.Visible = True
            Working_RenamingOff()
        Else
            Button_Trim_File_Name.Visible = False
        End If
    End Sub

#End Region

#Region "Search File and Rename and Move buttons"
    Private Sub Button_Use_Last_Filtered_File_Click(sender As System.Object, e As System.EventArgs) Handles Button_Use_Last_Filtered_File.Click
        ' Copies the current file name combo text into the rename target box, unchanged.
        TextBox_Rename_File_To_Use.Text = ComboBox_File_Name.Text
    End Sub

    Private Sub Button_ISBN13_Click(sender As System.Object, e As System.EventArgs) Handles Button_ISBN13.Click
        If gv_macro_record Then
            Macro_Output_Button("ISBN13_Click")
        End If
        ISBN13_Click()
    End Sub

    ''' <summary>
    ''' When phrase search is off, the combo text is taken as the path of a list file, and the whole
    ''' file is converted by Convert_List. When it is on, the text itself is passed to
    ''' Convert_To_ISBN13 with a flag that starts as True. The box is overwritten only if the flag
    ''' is True after the call.
    ''' </summary>
    Private Sub ISBN13_Click()
        Dim v_List_To_Find_Text_Box As String
        Dim v_Convert_List_To_Find_Text_Box As Boolean
        v_Convert_List_To_Find_Text_Box = True

        v_List_To_Find_Text_Box = ComboBox_List_To_Find.Text
        If CheckBox_Search_For_Phrase.Checked = False Then
            Convert_List(ComboBox_List_To_Find.Text, "13")
        Else
            Convert_To_ISBN13(v_List_To_Find_Text_Box, v_Convert_List_To_Find_Text_Box)
            If v_Convert_List_To_Find_Text_Box Then
                ComboBox_List_To_Find.Text = v_List_To_Find_Text_Box
            End If
        End If
    End Sub

    Private Sub Button_ISBN10_Click(sender As System.Object, e As System.EventArgs) Handles Button_ISBN10.Click
        If gv_macro_record Then
            Macro_Output_Button("ISBN10_Click")
        End If
        ISBN10_Click()
    End Sub

    Private Sub ISBN10_Click()

        Dim v_List_To_Find_Text_Box As String
        Dim v_Convert_List_To_Find_Text_Box As Boolean
        v_Convert_List_To_Find_Text_Box = True

        v_List_To_Find_Text_Box = ComboBox_List_To_Find.Text
        If CheckBox_Search_For_Phrase.Checked = False Then
            Convert_List(ComboBox_List_To_Find.Text, "10")
        Else
            Convert_To_ISBN10(v_List_To_Find_Text_Box, v_Convert_List_To_Find_Text_Box)
            If v_Convert_List_To_Find_Text_Box Then
                ComboBox_List_To_Find.Text = v_List_To_Find_Text_Box
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the list file line by line, trims each line, passes it through the converter named by
    ''' v_type, and writes the non-empty results to NewSearchListTemp.txt under gv_folder. The temp
    ''' file replaces NewSearchList.txt only if it ended up non-empty. An empty or unresolvable path
    ''' does nothing.
    ''' </summary>
    Private Sub Convert_List(v_load_file As String, v_type As String)
        Dim v_temp As String
        Dim v_cnt As Integer
        Dim v_filetowriteto_path As String
        Dim v_filetowriteto_path2 As String = "C:\FileFilter\" & gv_folder & "\NewSearchListTemp.txt"

        v_filetowriteto_path = "C:\FileFilter\" & gv_folder & "\NewSearchList.txt"

        If Not v_load_file = "" Then
            v_load_file = ReturnCorrectFileName(v_load_file)
            If File.Exists(v_load_file) Then 'There is a file
                Dim objReader1 As New System.IO.StreamReader(v_load_file)
                Delete_File(v_filetowriteto_path2)
                Dim objWriter As New System.IO.StreamWriter(v_filetowriteto_path2)

                ' The body runs before EndOfStream is tested, so an empty source file still reads
                ' once. Trim of the missing line yields "", which is skipped.
                Do
                    v_temp = Trim(objReader1.ReadLine())
                    'Convert to ISBN why not if choosen
                    If v_type = "10" Then
                        Convert_To_ISBN10(v_temp, True)
                    End If
                    If v_type = "13" Then
                        Convert_To_ISBN13(v_temp, True)
                    End If
                    If v_type = "RemoveNonNumeric" Then
                        Remove_Non_Numeric_Chars(v_temp, True)
                    End If
                    If Not v_temp = "" Then
                        ' The newline is written before each line except the first, so the file
                        ' has no trailing newline. v_cnt starts at 0 by default.
                        If v_cnt > 0 Then
                            objWriter.WriteLine()
                        End If

                        objWriter.Write(v_temp)
                        v_cnt = v_cnt + 1
                    End If
                Loop Until objReader1.EndOfStream
                objReader1.Close()
                objWriter.Close()
                ' If every line converted to empty, the old list and the combo text are left alone
                ' rather than replaced by an empty file.
                If GetFileSize(v_filetowriteto_path2) > 0 Then
                    Delete_File(v_filetowriteto_path)
                    File.Move(v_filetowriteto_path2, v_filetowriteto_path)
                    ' The combo then holds the "%FF%" form of the path. AddDropDownItem and
                    ' AddDropDownItemTidy never add such text to their history.
                    ComboBox_List_To_Find.Text = "C:\FileFilter\%FF%\NewSearchList.txt"
                End If
            End If
        End If
    End Sub

    Private Sub Button_Non_Numeric_Click(sender As System.Object, e As System.EventArgs) Handles Button_Non_Numeric.Click
        If gv_macro_record Then
            Macro_Output_Button("Non_Numeric_Click")
        End If
        Non_Numeric_Click()
    End Sub

    ''' <summary>
    ''' Follows the same pattern as ISBN13_Click, but uses Remove_Non_Numeric_Chars for both the
    ''' list file and the phrase.
    ''' </summary>
    Private Sub Non_Numeric_Click()

        Dim v_List_To_Find_Text_Box As String
        Dim v_Convert_List_To_Find_Text_Box As Boolean
        v_Convert_List_To_Find_Text_Box = True

        v_List_To_Find_Text_Box = ComboBox_List_To_Find.Text
        If CheckBox_Search_For_Phrase.Checked = False Then
            Convert_List(ComboBox_List_To_Find.Text, "RemoveNonNumeric")
        Else
            Remove_Non_Numeric_Chars(v_List_To_Find_Text_Box, v_Convert_List_To_Find_Text_Box)
            If v_Convert_List_To_Find_Text_Box Then
                ComboBox_List_To_Find.Text = v_List_To_Find_Text_Box
            End If
        End If
    End Sub

#End Region

#Region "Combobox Add Item"
    ''' <summary>
    ''' Moves the combo text to the top of the history. It removes any existing copies and every
    ''' item at index 40 or above first. Text that is empty, under the Searches folder, or
    ''' containing "%FF%" is not inserted, and nothing runs during automated macro play. Exceptions
    ''' go to ErrorLog.
    ''' </summary>
    Private Sub AddDropDownItem(ByVal cb As ComboBox)
        'Add to File name ComboBox
        Dim v_x As Int16
        Dim v_NoExist As Boolean = True
        Dim v_search_for_name As String = ""
        If Not cb.Text = "" And gv_Automated_Macro_Play = False Then
            Try
                v_search_for_name = cb.Text
                ' The loop runs backwards so RemoveAt does not shift items not yet checked. With
                ' exactly one item the loop is skipped, and the check below handles that case.
                If cb.Items.Count > 1 Then
                    For v_x = cb.Items.Count - 1 To 0 Step -1
                        If cb.Items(v_x).ToString = v_search_for_name Then
                            cb.Items.RemoveAt(v_x)
                        Else
                            If v_x >= 40 Then
                                cb.Items.RemoveAt(v_x)
                            End If
                        End If
                    Next
                End If
                If cb.Items.Count = 1 Then
                    If cb.Items(0).ToString = v_search_for_name Then
                        v_NoExist = False
                    End If
                End If

                If cb.Text.IndexOf("C:\FileFilter\Searches\") > -1 Then
                    v_NoExist = False
                End If
                If cb.Text.IndexOf("%FF%") > -1 Then
                    v_NoExist = False
                End If

                If v_NoExist Then
                    cb.Items.Insert(0, v_search_for_name)
                End If
                ' The saved text is put back after the removals and the insert, so the box still
                ' shows what the user typed.
                cb.Text = v_search_for_name
                ' After the loop at most 40 items remain. Inserting one gives 41, and this removes
                ' the oldest, leaving 40. With no insert, 40 items drop to 39.
                If cb.Items.Count >= 40 Then
                    cb.Items.RemoveAt(cb.Items.Count - 1)
                End If
            Catch ex As Exception
                ErrorLog("AddDropDownItem", ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Works like AddDropDownItem, but takes the text as a parameter and never changes cb.Text.
    ''' </summary>
    Private Sub AddDropDownItemTidy(ByVal cb As ComboBox, v_text As String)
        'Add to File name ComboBox
        Dim v_x As Int16
        Dim v_NoExist As Boolean = True

        If Not v_text = "" And gv_Automated_Macro_Play = False Then
            Try
                If cb.Items.Count > 1 Then
                    For v_x = cb.Items.Count - 1 To 0 Step -1
                        If cb.Items(v_x).ToString = v_text Then
                            cb.Items.RemoveAt(v_x)
                        Else
                            If v_x >= 40 Then
                                cb.Items.RemoveAt(v_x)
                            End If
                        End If
                    Next
                End If
                If cb.Items.Count = 1 Then
                    If cb.Items(0).ToString = v_text Then
                        v_NoExist = False
                    End If
                End If

                If cb.Items.Count = 1 AndAlso cb.Items(0).ToString = v_text Then
                    v_NoExist = False
                End If

                If v_text.IndexOf("C:\FileFilter\Searches\") > -1 Then
                    v_NoExist = False
                End If
                If v_text.IndexOf("%FF%") > -1 Then
                    v_NoExist = False
                End If
                If v_NoExist Then
                    cb.Items.Insert(0, v_text)
                End If
                If cb.Items.Count >= 40 Then
                    cb.Items.RemoveAt(cb.Items.Count - 1)
                End If
            Catch ex As Exception
                ErrorLog("AddDropDownItemTidy", ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes one entry equal to the box text, the one nearest the end, but only while the Ctrl
    ''' key is held. The text is cleared in every case, with or without Ctrl.
    ''' </summary>
    Private Sub DeleteDropDownItem(ByVal cb As ComboBox)
        Dim v_text As String = cb.Text
        Dim v_counter As Int32

        If (Control.ModifierKeys And Keys.Control) > 0 Then
            If Not v_text = "" AndAlso cb.Items.Count > 0 Then

                For v_counter = cb.Items.Count - 1 To 0 Step -1
                    If cb.Items(v_counter).ToString = v_text Then
                        cb.Items.RemoveAt(v_counter)
                        Exit For
                    End If
                Next
            End If
        End If
        cb.Text = ""
    End Sub

    ''' <summary>
    ''' Inserts the text in sorted position and skips it if an equal item is found first. There is
    ''' no cap and no macro-play check here.
    ''' </summary>
    Private Sub AddDropDownItemMacro(ByRef cb As ComboBox)
        'Add to File name ComboBox
        Dim v_x As Int16
        Dim v_NoExist As Boolean = True

        If Not cb.Text = "" Then
            If cb.Items.Count > 0 Then
                For v_x = 0 To cb.Items.Count - 1 Step 1
                    If cb.Items(v_x).ToString = cb.Text Then
                        v_NoExist = False
                        Exit For
                    End If
                    ' The scan stops at the first item greater than the text. With items "A","C"
                    ' and text "B", it stops at index 1.
                    If cb.Text < cb.Items(v_x) Then
                        Exit For
                    End If
                Next
            End If
            If v_NoExist Then
                ' If the loop ends without Exit For, v_x is one past the last index, so the text
                ' is appended. An empty list skips the loop and leaves v_x at 0.
                cb.Items.Insert(v_x, cb.Text)
            End If
        End If
    End Sub

#End Region

#Region "View and Open File or Directory"
    Private Sub Button_View_File_Click(sender As System.Object, e As System.EventArgs) Handles Button_View_File.Click
        If gv_macro_record Then
            Macro_Output_Button("View_File_Click")
        End If
        View_File_Click()
    End Sub

    ''' <summary>
    ''' Passes the file name combo text as is, together with True, to Display_File.
    ''' </summary>
    Private Sub View_File_Click()
        Display_File(ComboBox_File_Name.Text, True)
    End Sub

#End Region
End Class
