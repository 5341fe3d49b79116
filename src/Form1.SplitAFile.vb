Imports System.Data.Odbc
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Windows
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' FTP option
    Private Sub FTPMessage(ByVal v_message)

        Label_FTP_Process.Text = v_message
        ' Refresh repaints the label straight away, so status text shows during long FTP work.
        DoEvents()
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' This returns three strings: the drive or share root, the folder path beginning with "\", and
    ''' the file name. Any segment containing a dot counts as a file name and is left out of the
    ''' folder path.
    ''' </summary>
    Private Function ReturnPathDetails(ByVal v_File As String)

        ' Break the file down to - drive letter, folder path and whether we have a file name here
        ReturnPathDetails = Nothing
        Dim v_DriveLetter As String
        Dim v_FolderArray() As String
        Dim v_Folder As String = ""
        Dim v_Extra As String = ""
        Dim ReturnString(2) As String
        v_File = ReturnCorrectFileName(v_File)

        ' Let's get the drive letter first
        v_DriveLetter = ReturnDriveLetter(v_File)
        ReturnString(0) = v_DriveLetter

        ' Let's get any file that exists on the end
        ReturnString(2) = ReturnFile(v_File)

        ' Remove drive letter and file from path to leave just the folder path
        v_File = Microsoft.VisualBasic.Right(v_File, Len(v_File) - Len(v_DriveLetter))
        If Microsoft.VisualBasic.Left(v_File, 1) = "\" Then
            v_File = Microsoft.VisualBasic.Right(v_File, Len(v_File) - 1)
        End If

        ' Split the rest of the path, if any, into its components
        If v_File = "" Then
        Else
            v_FolderArray = v_File.Split("\")
            If v_FolderArray.Count > 0 Then
                Dim loopCounter As Integer
                For loopCounter = 0 To v_FolderArray.Count - 1
                    If Microsoft.VisualBasic.Len(v_Folder) = 1 Then
                        v_Folder = ""
                    End If
                    v_Extra = v_FolderArray(loopCounter)
                    If v_Extra.IndexOf(".") < 0 Then
                        v_Folder = v_Folder & "\" & v_FolderArray(loopCounter)
                    End If
                Next
            End If
        End If

        ReturnString(1) = v_Folder
        Return ReturnString

    End Function
    Private Function ReturnDriveLetter(ByVal v_File As String)

        Dim v_Char As String
        Dim l_Count As Short

        ReturnDriveLetter = ""
        v_Char = ""
        l_Count = 0

        If v_File = "" Then
            Exit Function
        End If
        If Mid(v_File, 2, 1) = ":" Then
            ReturnDriveLetter = Microsoft.VisualBasic.Left(v_File, 2)
            Exit Function
        End If
        ' For a share path, the root keeps characters up to the second backslash after "\\". So
        ' "\\srv\share\dir\f.txt" gives "\\srv\share".
        If Microsoft.VisualBasic.Left(v_File, 2) = "\\" Then
            ReturnDriveLetter = "\\"

            Dim x As Short
            For x = 3 To Microsoft.VisualBasic.Len(v_File)

                v_Char = Mid(v_File, x, 1)
                If v_Char = "\" Then
                    l_Count = l_Count + 1
                End If
                If l_Count < 2 Then
                    ReturnDriveLetter = ReturnDriveLetter & v_Char
                Else
                    Exit For
                End If
            Next
        End If

    End Function
    Private Function ReturnFile(ByVal v_File As String)

        Dim v_FolderArray() As String
        Dim v_FileName As String = ""

        If Mid(v_File, 2, 1) = ":" Then
            v_File = Microsoft.VisualBasic.Right(v_File, Len(v_File) - 2)
        End If
        If Microsoft.VisualBasic.Left(v_File, 2) = "\\" Then
            v_File = Microsoft.VisualBasic.Right(v_File, Len(v_File) - 2)
        End If

        If Microsoft.VisualBasic.Left(v_File, 1) = "\" Then
            v_File = Microsoft.VisualBasic.Right(v_File, Len(v_File) - 1)
        End If

        If v_File = "" Then
        Else
            v_FolderArray = v_File.Split("\")
            If v_FolderArray.Count > 0 Then
                v_File = v_FolderArray(v_FolderArray.Count - 1)
            End If

            ' The last segment counts as a file only if it contains a dot. Otherwise an empty
            ' string is returned.
            If v_File.IndexOf(".") > -1 Then
                v_FileName = v_File
            End If

        End If

        Return v_FileName

    End Function
    Private Sub CheckBox_Display_Item_Found_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Display_Item_Found.CheckedChanged

        ' The dependent box is unticked when hidden so it cannot stay active while out of sight.
        If CheckBox_Display_Item_Found.Checked Then
            CheckBox_Display_Found.Visible = True
        Else
            CheckBox_Display_Found.Visible = False
            CheckBox_Display_Found.Checked = False
        End If

    End Sub
    Private Sub CheckBox_Display_Found_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Display_Found.CheckedChanged

        ' Showing only the found item clears the other display columns.
        If CheckBox_Display_Found.Checked Then
            CheckBox_Display_File_Name.Checked = False
            CheckBox_Display_Short_File_Name.Checked = False
            CheckBox_Display_Directory_Path.Checked = False
            CheckBox_Display_File_Created_Date.Checked = False
            CheckBox_Display_File_Updated_Date.Checked = False
        End If

    End Sub
    Private Sub ListBox_Email_Message_Options_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Email_Message_Options.SelectedIndexChanged

        ' The caret target is worked out before the insert, so the caret lands just after the
        ' inserted text.
        Dim v_Start As Integer = TextBox_Email_Message.SelectionStart + Len(ListBox_Email_Message_Options.SelectedItem)

        TextBox_Email_Message.Text = TextBox_Email_Message.Text.Insert(TextBox_Email_Message.SelectionStart, ListBox_Email_Message_Options.SelectedItem)
        TextBox_Email_Message.SelectionStart = v_Start
        ' Focus is left alone during macro playback.
        If gv_Automated_Macro_Play = False Then
            TextBox_Email_Message.Focus()
        End If

    End Sub
    Private Sub CheckBox_File_Folder_List_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_File_Folder_List.CheckedChanged

        If CheckBox_File_Folder_List.Checked Then
            CheckBox_CSV.Visible = True
        Else
            CheckBox_CSV.Visible = False
            CheckBox_CSV.Checked = False
        End If

    End Sub
    Private Sub TextBox_Column1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Column1.TextChanged

        Dim v_Value As String = TextBox_Column1.Text
        Dim v_result As Double = "1"

        If Double.TryParse(v_Value, v_result) Then
            ' The column number must be a real grid column, from 0 to Columns.Count - 1. Anything
            ' else, including non-numeric text, clears the box.
            If TextBox_Column1.Text < 0 Or TextBox_Column1.Text > DataGridView_Results.Columns.Count - 1 Then
                TextBox_Column1.Text = ""
            End If
        Else
            TextBox_Column1.Text = ""
        End If

    End Sub
    Private Sub TextBox_Column2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Column2.TextChanged

        Dim v_Value As String = TextBox_Column2.Text
        Dim v_result As Double = "1"

        If Double.TryParse(v_Value, v_result) Then
            If TextBox_Column2.Text < 0 Or TextBox_Column2.Text > DataGridView_Results.Columns.Count - 1 Then
                TextBox_Column2.Text = ""
            End If
        Else
            TextBox_Column2.Text = ""
        End If

    End Sub
    Private Sub TextBox_Column3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Column3.TextChanged

        Dim v_Value As String = TextBox_Column3.Text
        Dim v_result As Double = "1"

        If Double.TryParse(v_Value, v_result) Then
            If TextBox_Column3.Text < 0 Or TextBox_Column3.Text > DataGridView_Results.Columns.Count - 1 Then
                TextBox_Column3.Text = ""
            End If
        Else
            TextBox_Column3.Text = ""
        End If

    End Sub
    Private Sub Button_Macro_Skip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Macro_Skip.Click

        gv_macro_skip = True

    End Sub
    Private Sub Button_Add_New_Column_Header_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add_New_Column_Header.Click

        gv_new_column_header = True

    End Sub
    Private Sub Button_FTP_Populate_Fields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FTP_Populate_Fields.Click

        TextBox_FTP_URL.Text = "ftp.supplier.example"
        TextBox_FTP_User.Text = "ftpuser"
        TextBox_FTP_Password.Text = "YOUR_FTP_PASSWORD"
        ComboBox_FTP_File.Text = "TestFolder\*.*"
        ComboBox_Copy_FTP_File_To.Text = "C:\Test\TestFolder"
    End Sub
    Private Sub Button_Renaming_Copy_To_Clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Renaming_Copy_To_Clipboard.Click

        CopyListBoxToClipboard(ListBox_Rename_Files, "ListBox_Rename_Files")

    End Sub
    Private Sub CheckBox_Display_First_Match_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Display_First_Match.CheckedChanged

        If CheckBox_Display_First_Match.Checked Then
            ' The "all" variant is offered only when phrase search is off.
            If CheckBox_Search_For_Phrase.Checked = False Then
                CheckBox_Display_First_Match_All.Visible = True
            End If
        Else
            CheckBox_Display_First_Match_All.Visible = False
            CheckBox_Display_First_Match_All.Checked = False
        End If

    End Sub
    ' Procedures. These are the actual instructions that get carried out
    Private Sub DirectoryDelete(ByRef v_Directory)

        Try
            If System.IO.Directory.Exists(v_Directory) = True Then
                Dim begin As New System.IO.DirectoryInfo(v_Directory)
                ' This deletes recursively. Failures are only logged, so the caller checks Exists
                ' again before creating the folder.
                begin.Delete(True)
            End If
        Catch ex As Exception
            ErrorLog("DirectoryDelete", ex.Message)
        End Try

    End Sub
    ' Split a file function
    Private Sub Button_Split_A_File_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Split_A_File_File.Click

        ' The step is recorded before it runs, so a macro replays it in the same order.
        If gv_macro_record = True Then
            Macro_Output_Button("Split_A_File_Click")
        End If
        Split_A_File_Click()

    End Sub
    Private Sub Split_A_File_Click()

        Working_RenamingOn()

        Dim v_Start_Directory As String
        Dim v_Write_SplitFile As Boolean
        Dim v_Write_file_size As Long
        Dim v_input_Record_File As String
        Dim v_file_count As Short
        Dim v_file As String
        Dim v_File_Type As String
        Dim v_XMLSplit As String
        Dim v_file_format As String
        Dim v_New_File As String
        Dim v_Header_Count As Integer
        Dim l_StringLen As Short
        Dim v_line_Count As Integer
        Dim v_file_name_include_length As Integer
        Dim v_File_Path As String
        Dim v_File_To_Open As String
        Dim ReadLine As String
        Dim v_Record_Count As Integer
        Dim v_Continuous_Record_Count As Integer
        Dim v_Record_End_Check As String
        Dim v_Rename_Contents As Short
        Dim v_All_Data As String
        Dim v_check_position As Integer
        Dim v_latest_record As String
        Dim v_earliest_record As String
        Dim v_Check_Data As String
        Dim v_End_Record_File As String
        Dim v_file_name_split() As String
        Dim v_stop As Boolean
        Dim v_Root_Node_Close_Tag As String
        Dim v_Quote_Two_Pos As Short
        Dim v_XML_End_Tag As String
        Dim i_ControlOnePos As Short
        Dim i_ControlTwoPos As Short
        Dim v_Quote_One_Pos As Short
        Dim v_First_XML_Start_Tag As String
        Dim v_End_Pos As Short
        Dim v_sr As StreamReader
        Dim v_sw As StreamWriter
        Dim v_sw_Index As StreamWriter = Nothing
        Dim v_index As Integer
        Dim v_index_max As Integer
        Dim v_file_name_include_record_start As Boolean

        v_Start_Directory = ReturnCorrectFileName(TextBox_Directory_Name.Text)
        v_input_Record_File = ReturnCorrectFileName(TextBox_Split_A_File_Name.Text)
        v_XMLSplit = v_Start_Directory & "\" & v_input_Record_File
        v_New_File = ""
        v_line_Count = 0
        v_Header_Count = 0
        v_file_count = 0
        v_file = ""
        v_Write_SplitFile = False
        ReadLine = ""
        l_StringLen = Len(ComboBox_Split_A_File_File_Record_End.Text)
        v_Record_End_Check = UCase(ComboBox_Split_A_File_File_Record_End.Text)
        v_Write_file_size = 0
        v_First_XML_Start_Tag = ""
        v_XML_End_Tag = ""
        v_Root_Node_Close_Tag = ""
        v_Quote_Two_Pos = 0
        v_End_Pos = 0
        i_ControlOnePos = 0
        i_ControlTwoPos = 0
        v_Quote_One_Pos = 0
        v_Record_Count = 0
        v_Continuous_Record_Count = 0
        v_stop = False
        v_File_To_Open = ""
        v_check_position = 0
        v_All_Data = ""
        v_file_name_include_length = 0
        v_earliest_record = ""
        v_latest_record = ""
        v_Check_Data = ""
        v_Rename_Contents = 0
        v_End_Record_File = ""
        v_File_Path = ""
        v_File_Type = ""
        v_file_format = ""

        Button_Split_A_File_File.Visible = False
        ' The number of records we want the file to contain is kept within the spinner
        If NumericUpDown_Split_A_File_Record_Stop_At.ToString = "" Then
            NumericUpDown_Split_A_File_Record_Stop_At.Value = 0
        End If
        If gv_Automated_Macro_Play = False Then
            If ComboBox_Split_A_File_File_Record_End.Text <> "" Then
                AddDropDownItem(ComboBox_Split_A_File_File_Record_End)
            End If
            If ComboBox_Split_A_File_Record_Label.Text <> "" Then
                AddDropDownItem(ComboBox_Split_A_File_Record_Label)
            End If
        End If

        v_Rename_Contents = Len(ComboBox_Split_A_File_Record_Label.Text)

        ' The original file to be split - This is the file that will actually have its contents split up over several new files
        If System.IO.File.Exists(v_XMLSplit) = True Then

            ' Set up the name of the sub folder that will hold our output files
            v_File_Path = "\SplitFile"
            If CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = True Then
                v_File_Path = v_File_Path & "^"
            End If
            If CheckBox_Split_A_File_Index_Instead.Checked = True Then
                v_File_Path = v_File_Path & "}"
            End If
            ' Only the first two dot-separated parts are used. "orders.xml" gives base "orders"
            ' and type "xml", while "a.b.xml" gives base "a" and type "b".
            v_file_name_split = v_input_Record_File.Split(".")
            If v_file_name_split.Count > 0 Then
                v_File_Path = v_File_Path & v_file_name_split(0)
                If v_file_name_split.Count > 1 Then
                    v_File_Type = v_file_name_split(1)
                End If
            End If

            ' Delete the folder if it already exists
            If System.IO.Directory.Exists(v_Start_Directory & v_File_Path) = True Then
                DirectoryDelete(v_Start_Directory & v_File_Path)
            End If

            ' Pause for 1 second to allow the OS to catch-up. Without this, folder creation sometimes fails
            System.Threading.Thread.Sleep(1000)
            DoEvents()

            ' Create the new folder
            If System.IO.Directory.Exists(v_Start_Directory & v_File_Path) = False Then
                System.IO.Directory.CreateDirectory(v_Start_Directory & v_File_Path)
                ' Pause for 1 second to allow the OS to catch-up. Without this, the file will fail to be found just below
                System.Threading.Thread.Sleep(1000)
                DoEvents()
            End If

            ' Check the input file
            XMLFileCheck(v_XMLSplit, "")

            ' Tag handling applies only when the extension is XML, in any case.
            If UCase(v_File_Type) = "XML" Then
                v_file_format = "XML"
            End If


            ListBox_Rename_Files.Items.Clear()

            ListBox_Rename_Files.Items.Add("Directory: " & v_Start_Directory)

            ' Once we have created the new destination directory, we can process the existing file and create the destination file contents
            Try
            v_sr = New StreamReader(v_XMLSplit)

            v_file_name_include_record_start = False
            v_index = 0
            v_index_max = 0

            Do

                ' Write index file first
                If CheckBox_Split_A_File_Index_Instead.Checked = True Then
                    ' Index files roll over at 1,000,000 entries. Clearing the flag makes the
                    ' block below open the next numbered index file.
                    If v_index_max >= 1000000 Then
                        v_sw_Index.Close()
                        v_file_name_include_record_start = False
                    End If

                    ' Let's start with a new index file
                    If v_file_name_include_record_start = False Then
                        v_index = v_index + 1
                        ' Index files are named "}0001.txt", "}0002.txt" and so on. Their first
                        ' line is the source file extension, and each later line is "ID|piece
                        ' number".
                        v_sw_Index = New StreamWriter(v_Start_Directory & v_File_Path & "\}" & v_index.ToString().PadLeft(4, "0") & ".txt")
                        v_sw_Index.WriteLine(v_File_Type)
                        v_index_max = 0
                        v_file_name_include_record_start = True
                    End If
                End If


                v_file_count = v_file_count + 1

                ' v_file_count is a Short, so more than 32,767 pieces would overflow it. Pieces
                ' are padded to five digits, so piece 7 becomes "00007.xml".
                v_file = v_file_count
                v_file = v_file.PadLeft(5, "0")
                v_New_File = v_Start_Directory & v_File_Path & "\" & v_file & "." & v_File_Type

                ' Just delete the file just to make sure it does not exist
                If System.IO.File.Exists(v_New_File) = True Then
                    System.IO.File.Delete(v_New_File)
                    DoEvents()
                End If

                v_sw = New StreamWriter(v_New_File)

                ' Keep track of the amount of data written to the file
                v_line_Count = 0
                v_Write_SplitFile = False
                v_Record_Count = 0
                v_earliest_record = ""
                v_latest_record = ""

                Do
                    ReadLine = v_sr.ReadLine
                    ' v_Header_Count counts every line read from the source, across all pieces.
                    v_Header_Count = v_Header_Count + 1

                    ' Note the first XML start tag and the root tag from the first line
                    If v_Header_Count = 1 And v_file_format = "XML" Then

                        v_End_Pos = ReadLine.IndexOf(">")
                        If v_End_Pos > 0 Then
                            v_First_XML_Start_Tag = Microsoft.VisualBasic.Left(ReadLine, v_End_Pos + 1)
                            If Microsoft.VisualBasic.Len(ReadLine) > v_End_Pos + 1 Then
                                i_ControlOnePos = ReadLine.IndexOf("<", v_End_Pos)
                                If i_ControlOnePos > -1 Then
                                    i_ControlOnePos = i_ControlOnePos + 1
                                    i_ControlTwoPos = ReadLine.IndexOf(">", i_ControlOnePos) + 1

                                    ' IndexOf is 0-based and Mid is 1-based, hence the +1 steps.
                                    ' For the line "<?xml version="1.0"?><root>", the first ">" is
                                    ' at index 20, so the start tag is the first 21 characters.
                                    ' "<" is found at index 21, giving Mid position 22. The next
                                    ' ">" is at index 26, giving 27. Mid(line, 22, 5) is "<root",
                                    ' and adding ">" gives "<root>".
                                    v_XML_End_Tag = Mid(ReadLine, i_ControlOnePos, i_ControlTwoPos - i_ControlOnePos) & ">"
                                End If
                            End If
                        End If
                    End If
                    If v_Header_Count = 2 And v_file_format = "XML" Then
                        If v_XML_End_Tag = "" Then
                            ' Otherwise take the root tag from the second line
                            i_ControlOnePos = ReadLine.IndexOf("<")
                            If i_ControlOnePos > -1 Then
                                i_ControlTwoPos = ReadLine.IndexOf(">")
                                ' The length passed to Mid is the 0-based index of ">". For
                                ' "<root>" at the very start of the line, that is Mid(line, 1, 5)
                                ' = "<root", then ">" is added back.
                                v_XML_End_Tag = Mid(ReadLine, i_ControlOnePos + 1, i_ControlTwoPos) & ">"
                            End If
                        End If

                        ' Create the closing line for the end of each file we create
                        If v_XML_End_Tag <> "" Then
                            v_Quote_Two_Pos = v_XML_End_Tag.IndexOf(" ")
                            If v_Quote_Two_Pos > -1 And v_Quote_Two_Pos < Len(v_XML_End_Tag) Then
                                ' The close tag is built from the root start tag. With "<root
                                ' xmlns="x">" the space is at index 5, so Mid from 2 for 4
                                ' characters gives "root" and the result is "</root>". Without a
                                ' space, as in "<root>" (length 6), the else branch takes Mid from
                                ' 2 for 5 characters, "root>", which already ends with ">".
                                v_Root_Node_Close_Tag = "</" & Mid(v_XML_End_Tag, 2, v_Quote_Two_Pos - 1) & ">"
                            Else
                                v_Quote_Two_Pos = Len(v_XML_End_Tag) - 1
                                v_Root_Node_Close_Tag = "</" & Mid(v_XML_End_Tag, 2, v_Quote_Two_Pos)
                            End If
                        End If
                    End If


                    ' Write the start tags again back at the top of each file just as long as they are new file 2 or greater
                    If v_file_count > 1 And v_line_Count = 0 Then
                        If v_First_XML_Start_Tag <> "" Then
                            v_sw.WriteLine(v_First_XML_Start_Tag)
                            v_line_Count = v_line_Count + 1
                        End If
                        If v_XML_End_Tag <> "" Then
                            v_sw.WriteLine(v_XML_End_Tag)
                            v_line_Count = v_line_Count + 1
                        End If
                    End If
                    v_sw.WriteLine(ReadLine)
                    v_line_Count = v_line_Count + 1


                    ' Find a value within the read line and set it as part of the file name
                    ' Let's pick out each record start / end data values as we read through the records
                    If CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = True Or CheckBox_Split_A_File_Index_Instead.Checked = True Then

                        ' Look for the record label on every readline
                        v_file_name_include_length = ReadLine.IndexOf(ComboBox_Split_A_File_Record_Label.Text)
                        ' If value found, then let's note the current record data
                        If v_file_name_include_length > -1 Then

                            ' The record data starts straight after the record label
                            v_check_position = v_file_name_include_length + v_Rename_Contents
                            v_All_Data = ReadLine

                            v_Check_Data = PickOutRecordData(v_All_Data, v_check_position)

                            ' Now let's write the data to the index file if CheckBox_Split_A_File_Index_Instead.Checked = True (file of ids)
                            If CheckBox_Split_A_File_Index_Instead.Checked = True Then
                                v_sw_Index.WriteLine(v_Check_Data & "|" & v_file_count)
                                v_index_max = v_index_max + 1
                            End If

                            ' Get earliest record check value
                            If v_earliest_record = "" Then
                                v_earliest_record = v_Check_Data
                            Else
                                ' IDs are compared as text, so "10" sorts before "9" unless IDs
                                ' have equal width.
                                If v_Check_Data < v_earliest_record Then
                                    v_earliest_record = v_Check_Data
                                End If
                            End If

                            ' Get latest record check value
                            If v_latest_record = "" Then
                                v_latest_record = PickOutRecordData(v_All_Data, v_check_position)
                            Else
                                If v_Check_Data > v_latest_record Then
                                    v_latest_record = v_Check_Data
                                End If
                            End If
                        End If
                    End If

                    ' With no record-end text, a piece ends purely on line count.
                    If v_line_Count >= NumericUpDown_Split_A_File_File_Lines.Value Then
                        If ComboBox_Split_A_File_File_Record_End.Text = "" Then
                            v_Write_SplitFile = True
                        End If
                    End If

                    ' If we have a record end value, then let's check for it here
                    If v_Record_End_Check <> "" Then
                        ' If the checkbox is ticked, then look at the left-most length of the line to find the record-end value
                        ' Use the length of the record-end value and use that length to pick-out the line from the read line
                        If CheckBox_Split_A_File_File_Record_End_Leftmost.Checked = True Then
                            ' Both sides are upper-cased, so the match ignores case. l_StringLen
                            ' is the length of the record-end text as typed.
                            If Microsoft.VisualBasic.Left(UCase(ReadLine), l_StringLen) = v_Record_End_Check Then
                                v_Record_Count = v_Record_Count + 1
                                v_Continuous_Record_Count = v_Continuous_Record_Count + 1
                                ' Only end the file at a record end once the line count has been reached
                                If v_line_Count >= NumericUpDown_Split_A_File_File_Lines.Value Then
                                    v_Write_SplitFile = True
                                End If
                            End If
                        Else
                            ' Look for the record-end value anywhere in the line
                            If UCase(ReadLine).IndexOf(v_Record_End_Check) > -1 Then
                                v_Record_Count = v_Record_Count + 1
                                v_Continuous_Record_Count = v_Continuous_Record_Count + 1
                                ' Only end the file at a record end once the line count has been reached
                                If v_line_Count >= NumericUpDown_Split_A_File_File_Lines.Value Then
                                    v_Write_SplitFile = True
                                End If
                            End If
                        End If
                    End If

                    ' Stop once the total record count reaches the requested maximum
                    If NumericUpDown_Split_A_File_Record_Stop_At.Value > 0 And v_Continuous_Record_Count = NumericUpDown_Split_A_File_Record_Stop_At.Value Then
                        v_stop = True
                    End If

                    ' Stop at the end of the read file
                    If v_sr.EndOfStream Then
                        v_stop = True
                    End If

                    DoEvents()

                Loop Until (v_Write_SplitFile = True Or v_stop = True)

                ' Write the closing tag to the current file just to round it off nicely. Add one to the line count so we keep track
                If v_file_format = "XML" And v_Root_Node_Close_Tag <> "" And v_sr.EndOfStream = False Then
                    v_sw.WriteLine(v_Root_Node_Close_Tag)
                    v_line_Count = v_line_Count + 1
                    ReadLine = v_Root_Node_Close_Tag
                End If

                v_sw.Close()

                ' Pretty print XML output files
                If v_file_format = "XML" Then
                    ' Check size of the output file. If file > 150 meg then do not pretty print at all due to likely PC memory problems
                    v_Write_file_size = GetFileSize(v_New_File)
                    ' Pieces of 150,000,000 bytes or more keep their raw layout.
                    If v_Write_file_size < 150000000 Then
                        v_File_To_Open = v_New_File
                        PrettyXML(v_File_To_Open)
                        ' Free the memory used by the XML processing
                        GC.Collect()
                        ' File.Copy without overwrite throws if the target exists, so the old
                        ' piece is removed before the copy.
                        If System.IO.File.Exists(v_New_File) = True Then
                            System.IO.File.Delete(v_New_File)
                            DoEvents()
                        End If
                        System.IO.File.Copy(v_File_To_Open, v_New_File)
                    End If
                End If

                ' If need to set new file name with first and last record starts in it, then we now do it here when the first and last values have been determined.
                If CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = True Then
                    If CheckBox_Split_A_File_Index_Instead.Checked = False Then
                        ' This gives names like "00003^A100^A250^.xml". If the label was never
                        ' found in the piece, both values are empty and the name is
                        ' "00003^^^.xml".
                        v_End_Record_File = v_Start_Directory & v_File_Path & "\" & v_file & "^" & v_earliest_record & "^" & v_latest_record & "^." & v_File_Type
                        ' Double check that the file already does not exist, and if it does delete it
                        If System.IO.File.Exists(v_End_Record_File) = True Then
                            System.IO.File.Delete(v_End_Record_File)
                            DoEvents()
                        End If

                        ' Now change the file name and keep the new name for the remaining part of the loop here
                        System.IO.File.Move(v_New_File, v_End_Record_File)
                        v_New_File = v_End_Record_File
                    End If
                End If

                ' Add a line to the list box for the new file we have created
                ListBox_Rename_Files.Items.Add("File: " & v_New_File & vbTab & "Contains: " & v_line_Count.ToString().PadLeft(7, " ") & " lines" & vbTab & "(Records: " & v_Record_Count & ")" & vbTab & "Last line: " & ReadLine)
                ListBox_Rename_Files.SelectedIndex = ListBox_Rename_Files.SelectedIndex + 1

                ' Stop the process if we have reached the maximum number of files requested by the user
                If v_file_count = NumericUpDown_Split_A_File_File_Stop_At.Value Then
                    v_stop = True
                    ListBox_Rename_Files.Items.Add("")
                    ListBox_Rename_Files.Items.Add("The procedure was stopped early as the total files reached the requested maximum file count of " & NumericUpDown_Split_A_File_File_Stop_At.Value & " files")

                End If

                ' Report if we have reached the requested maximum record count
                If NumericUpDown_Split_A_File_Record_Stop_At.Value > 0 And v_Continuous_Record_Count = NumericUpDown_Split_A_File_Record_Stop_At.Value Then
                    ListBox_Rename_Files.Items.Add("")
                    ListBox_Rename_Files.Items.Add("The procedure was stopped early as the total records reached the requested maximum record count of " & NumericUpDown_Split_A_File_Record_Stop_At.Value & " records")
                End If

            Loop Until (v_stop = True)

            ListBox_Rename_Files.Items.Add("")
            ListBox_Rename_Files.Items.Add(v_input_Record_File & " contained " & v_Header_Count & " lines (" & v_Continuous_Record_Count & " records) which has been split into " & v_file_count & " files")
            v_sr.Close()
            v_sr.Dispose()
            ' v_sw was already closed after the last piece.
            v_sw.Dispose()

            ' Close the index file and write the file count file
            If CheckBox_Split_A_File_Index_Instead.Checked = True Then
                v_sw_Index.Close()
                ' Let's create a new file for the number of files
                System.Threading.Thread.Sleep(1000)
                DoEvents()

                ' FileCount.txt holds the total number of pieces written.
                v_sw_Index = New StreamWriter(v_Start_Directory & v_File_Path & "\FileCount.txt")
                v_sw_Index.WriteLine(v_file_count)
                v_sw_Index.Close()
                v_sw_Index.Dispose()
            End If
            Catch ex As Exception
                ' A failed step, such as a rename or a pretty print, is listed and the open files
                ' are closed, so the button and the working state below are reset.
                ListBox_Rename_Files.Items.Add("Error " & ex.Message)
                If v_sr IsNot Nothing Then v_sr.Close()
                If v_sw IsNot Nothing Then v_sw.Close()
                If v_sw_Index IsNot Nothing Then v_sw_Index.Close()
            End Try

        End If


        Button_Split_A_File_File.Visible = True

        Working_RenamingOff()

    End Sub
    Private Function PickOutRecordData(ByRef v_ReadLine As String, ByRef v_StartPos As Integer)

        ' We have a value in the line that represents the ID field of each record. Let's extract and use this data here
        PickOutRecordData = ""
        Dim i_ControlOnePos As Integer = 0

        Try
            If v_StartPos > -1 Then

                ' Take the number of characters set in the character count box
                If NumericUpDown_Split_A_File_Character_Count.Value > 0 Then
                    ' The character count takes a fixed width. For start 4 and a count of 3, this
                    ' is Mid(line, 5, 3).
                    PickOutRecordData = Mid(v_ReadLine, (v_StartPos + 1), Convert.ToInt32(NumericUpDown_Split_A_File_Character_Count.Value))

                End If
                ' If an end character is set and found, take the data up to it instead
                If TextBox_Split_A_File_End_Character.Text <> "" Then
                    ' When an end character is set and found, it overrides the fixed width. For
                    ' "<id>123</id>" with start 4 and end character "<" found at index 7, the
                    ' result is Mid(line, 5, 3) = "123".
                    i_ControlOnePos = v_ReadLine.IndexOf(TextBox_Split_A_File_End_Character.Text, v_StartPos)
                    If i_ControlOnePos > 0 Then
                        PickOutRecordData = Mid(v_ReadLine, v_StartPos + 1, i_ControlOnePos - v_StartPos)
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorLog("PickOutRecordData", ex.Message)
        End Try

    End Function
    Private Sub CheckBox_Split_A_File_Use_Record_Start_In_File_Name_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Split_A_File_Use_Record_Start_In_File_Name.CheckedChanged

        SplitAFileCheckboxes()

    End Sub
    Private Sub CheckBox_Split_A_File_Index_Instead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Split_A_File_Index_Instead.CheckedChanged

        SplitAFileCheckboxes()

    End Sub
    Public Sub SplitAFileCheckboxes()

        ' Following code is to handle the check-boxes
        If CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = True Or CheckBox_Split_A_File_Index_Instead.Checked = True Then
            Label_Split_A_File_Record_Label.Visible = True
            ComboBox_Split_A_File_Record_Label.Visible = True
            Label_Split_A_File_Character_Count.Visible = True
            NumericUpDown_Split_A_File_Character_Count.Visible = True
            Labelx_Split_A_File_End_Character.Visible = True
            TextBox_Split_A_File_End_Character.Visible = True
        End If
        If CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = False And CheckBox_Split_A_File_Index_Instead.Checked = False Then
            Label_Split_A_File_Record_Label.Visible = False
            ComboBox_Split_A_File_Record_Label.Visible = False
            Label_Split_A_File_Character_Count.Visible = False
            NumericUpDown_Split_A_File_Character_Count.Visible = False
            Labelx_Split_A_File_End_Character.Visible = False
            TextBox_Split_A_File_End_Character.Visible = False
        End If

        ' The two options exclude each other. Setting Checked raises CheckedChanged and re-enters
        ' this sub, which ends because the other box is then unchecked.
        If CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = True Then
            CheckBox_Split_A_File_Index_Instead.Checked = False
            CheckBox_Split_A_File_Index_Instead.Visible = False
        Else
            CheckBox_Split_A_File_Index_Instead.Visible = True
        End If

        If CheckBox_Split_A_File_Index_Instead.Checked = True Then
            CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Checked = False
            CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Visible = False
        Else
            CheckBox_Split_A_File_Use_Record_Start_In_File_Name.Visible = True
        End If

    End Sub


End Class
