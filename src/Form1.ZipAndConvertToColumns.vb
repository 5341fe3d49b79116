' Builds zip archives from a file or folder and extracts them, both through Windows Shell COM
' objects. It also converts a marker-delimited text file into pipe-separated column files. The Zip
' and Unzip buttons go through Click wrappers that record the action when macro recording is on,
' show the busy indicators and hide their own button, then call Zip or UnZip; both of those first
' require Move_Email_CheckFileDates to return True. The conversion reads its input twice in
' labeled mode, once to size the columns and once to fill them. It ends by pointing the file and
' header boxes and the quote, pipe and header-line options at its output. CopyHere can return
' before the copy ends, so Zip polls with Sleep and DoEvents, which keeps the form responsive
' while it waits.
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the archive named by ComboBox_Destination_File from the file or folder named by
    ''' ComboBox_Source_File. Errors inside the Try are logged under "Zip" and not raised to the
    ''' caller.
    ''' </summary>
    Public Sub Zip()
        Dim destination_folder_with_file As String = ReturnCorrectFileName(ComboBox_Destination_File.Text)
        Dim Destination_File_Name As String = ReturnCorrectFileName(ComboBox_Destination_File.Text)
        Dim Destination_Folder As String
        Dim Check_File_Date As Object
        Dim a_path_details() As String
        Dim Source_File_Name As String


        Source_File_Name = ReturnCorrectFileName(ComboBox_Source_File.Text)
        ReDim a_path_details(3)

        ' Move_Email_CheckFileDates gates the whole operation; only a True result lets any folder
        ' or archive be created.
        Check_File_Date = Move_Email_CheckFileDates(Source_File_Name)
        If Check_File_Date = True Then

            ' The extension test is case-insensitive, so "C:\out\data" becomes "C:\out\data.zip"
            ' while "report.Zip" is kept unchanged.
            If Path.GetExtension(UCase(destination_folder_with_file)) <> ".ZIP" Then
                destination_folder_with_file += ".zip"
            End If

            ' ReturnPathDetails splits the final archive path: elements 0 and 1 together give its
            ' folder, which must exist before the archive is written into it, and element 2 gives
            ' the file name.
            a_path_details = ReturnPathDetails(destination_folder_with_file)
            Destination_Folder = a_path_details(0) + a_path_details(1)
            Destination_File_Name = a_path_details(2)


            Try

                ' The one-second pause and DoEvents() run only when the folder had to be created.
                If System.IO.Directory.Exists(Destination_Folder) = False Then
                    System.IO.Directory.CreateDirectory(Destination_Folder)
                    System.Threading.Thread.Sleep(1000)
                    DoEvents()
                End If


                'Create Zip File
                Dim zipFile As Byte() = New Byte() {80, 75, 5, 6, _
                         0, 0, 0, 0, 0, 0, _
                         0, 0, 0, 0, 0, 0, _
                         0, 0, 0, 0, 0, 0}

                ' An empty source text skips archiving, so no archive file is created or replaced.
                If Source_File_Name <> "" Then


                    ' CheckForOldFile deals with any existing file at the archive path before the
                    ' empty archive bytes are written there with append set to False.
                    CheckForOldFile(destination_folder_with_file)


                    Dim oShell As Shell32.Shell = New Shell32.Shell
                    ' A folder source has its items copied into the archive, and a file source is
                    ' copied as a single item; a path that is neither leaves no new archive.
                    If Directory.Exists(Source_File_Name) Then

                        ' The Shell treats the archive path as a folder namespace, which is what
                        ' lets CopyHere copy items into it.
                        Dim srcFolder As Shell32.Folder = oShell.NameSpace(Source_File_Name)
                        Dim dstFolder As Shell32.Folder = oShell.NameSpace(destination_folder_with_file)

                        Dim oShell2 As Shell32.Shell = New Shell32.Shell

                        'Create empty Zip file in the target location.
                        FileIO.FileSystem.WriteAllBytes(destination_folder_with_file, zipFile, False)

                        'Copy file into zip file
                        oShell2.NameSpace(destination_folder_with_file).CopyHere(srcFolder.Items, System.Reflection.Missing.Value)

                        'Loop until .CopyHere has finished copy all files before moving on.
                        Do Until oShell2.NameSpace(destination_folder_with_file).Items.Count = oShell2.NameSpace(srcFolder).Items.Count
                            ' The loop ends only when the archive lists as many items as the
                            ' source folder, so a folder of 5 items waits for 5 entries; each 200
                            ' ms pause is followed by DoEvents so the form keeps repainting.
                            System.Threading.Thread.Sleep(200)
                            DoEvents()
                        Loop
                        DoEvents()

                    ElseIf File.Exists(Source_File_Name) Then


                        Dim oShell2 As Shell32.Shell = New Shell32.Shell

                        'Create empty Zip file in the target location.
                        FileIO.FileSystem.WriteAllBytes(destination_folder_with_file, zipFile, False)

                        'Copy file into zip file
                        oShell2.NameSpace(destination_folder_with_file).CopyHere(Source_File_Name, System.Reflection.Missing.Value)

                        'Loop until .CopyHere has finished copy all files before moving on.
                        Do Until oShell2.NameSpace(destination_folder_with_file).Items.Count = 1
                            ' For a single-file source the copy counts as finished once the
                            ' archive lists exactly one item.
                            System.Threading.Thread.Sleep(200)
                            DoEvents()
                        Loop
                        DoEvents()

                    End If
                End If

            Catch ex As Exception
                ' Logging instead of raising lets Zip_CLick carry on and show Button_Zip again.
                ErrorLog("Zip", ex.Message)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Shared body of the Zip button: Button_Zip stays hidden while the archive is built, and
    ''' Move_Email_Comboboxes runs before Zip reads the combo boxes.
    ''' </summary>
    Private Sub Zip_CLick()

        EmailWorkingOn()
        Button_Zip.Visible = False

        Move_Email_Comboboxes()


        Zip()

        EmailWorkingOff()
        Button_Zip.Visible = True
    End Sub
    Private Sub Button_Zip_Click(sender As Object, e As EventArgs) Handles Button_Zip.Click
        ' When macro recording is on, the action name "Zip_Click" is recorded before the work
        ' runs.
        If gv_macro_record = True Then
            Macro_Output_Button("Zip_Click")
        End If

        Zip_CLick()


    End Sub
    ''' <summary>
    ''' Extracts the archive v_FromFile into the folder v_ToFolder. The folder created below is
    ''' taken from ComboBox_Destination_File, not from v_ToFolder. Button_Unzip is hidden here and
    ''' only the caller shows it again. Returns True only when the archive's items were copied.
    ''' </summary>
    Public Function UnZip(ByRef v_FromFile As Object, ByRef v_ToFolder As Object) As Boolean
        Dim ToFolder As String
        Dim FromFile As String
        Dim Check_File_Date As Object
        Dim a_path_details(3) As String
        Dim pathToZip As String

        ' The folder to create comes from the destination combo box, not from v_ToFolder;
        ' Unzip_Click has already rewritten that box to the folder part of its path.
        pathToZip = ReturnCorrectFileName(ComboBox_Destination_File.Text)

        Button_Unzip.Visible = False

        ' The date check is made on the archive path itself; when it fails, no assignment is made,
        ' so the function returns its default, False.
        Check_File_Date = Move_Email_CheckFileDates(v_FromFile)
        If Check_File_Date = True Then


            a_path_details = ReturnPathDetails(pathToZip)
            ToFolder = a_path_details(0) + a_path_details(1)
            FromFile = a_path_details(2)

            Try

                If System.IO.Directory.Exists(ToFolder) = False Then
                    System.IO.Directory.CreateDirectory(ToFolder)
                    System.Threading.Thread.Sleep(1000)
                    DoEvents()
                End If

                ' A missing archive file also leaves the result False.
                If File.Exists(v_FromFile) Then

                    Dim v_copy_options As Int16

                    ' Automated macro playback and interactive runs differ only in the options
                    ' value passed to CopyHere.
                    If gv_Automated_Macro_Play = True Then
                        v_copy_options = 20
                    Else
                        v_copy_options = 16
                    End If

                    Dim oShell As Shell32.Shell = New Shell32.Shell
                    Dim dstFolder As Shell32.Folder = oShell.NameSpace(v_ToFolder)
                    ' The archive is opened as a Shell namespace so that its Items can be copied
                    ' out as if it were a folder.
                    Dim srcFolder As Shell32.Folder = oShell.NameSpace(v_FromFile)

                    Dim oShell2 As Shell32.Shell = New Shell32.Shell
                    ' Unlike Zip, there is no item-count wait after this copy, and only one
                    ' DoEvents() follows before returning.
                    oShell2.NameSpace(v_ToFolder).CopyHere(srcFolder.Items, v_copy_options)

                    DoEvents()
                    UnZip = True

                End If

            Catch ex As Exception
                ' An exception is logged under "UnZip" and leaves the result False, which stops
                ' Unzip_Click from deleting the archive.
                ErrorLog("UnZip", ex.Message)
            End Try


        End If


    End Function
    Private Sub Button_Unzip_Click(sender As Object, e As EventArgs) Handles Button_Unzip.Click
        ' When macro recording is on, the action name "Unzip_Click" is recorded before the work
        ' runs.
        If gv_macro_record = True Then
            Macro_Output_Button("Unzip_Click")
        End If
        Unzip_Click()


    End Sub

    ''' <summary>
    ''' Shared body of the Unzip button: it checks the optional associated file, stores the combo
    ''' texts in their drop-down lists, settles the destination folder and then calls UnZip. It
    ''' deletes the archive only when that succeeds and deletion is requested.
    ''' </summary>
    Private Sub Unzip_Click()
        EmailWorkingOn()
        Button_Unzip.Visible = False
        Move_Email_Comboboxes()


        Dim a_path_details() As String

        Dim Destination_File_Name As String
        Dim Source_File_Name As String
        ' [continue] gates the extraction on the associated file: an empty box lets it proceed,
        ' and otherwise the named file must exist.
        Dim [continue] As Boolean
        [continue] = True
        If ComboBox_Required_Associated_File.Text <> "" Then
            [continue] = False
            If File.Exists(ReturnCorrectFileName(ComboBox_Required_Associated_File.Text)) Then
                [continue] = True
            End If
        End If

        If [continue] Then
            ' Only non-empty combo texts are added to their drop-down lists.
            If ComboBox_Source_File.Text <> "" Then
                AddDropDownItem(ComboBox_Source_File)
            End If
            If ComboBox_Required_Associated_File.Text <> "" Then
                AddDropDownItem(ComboBox_Required_Associated_File)
            End If
            If ComboBox_Destination_File.Text <> "" Then
                AddDropDownItem(ComboBox_Destination_File)
            End If
            Source_File_Name = ReturnCorrectFileName(ComboBox_Source_File.Text)

            ' With no destination given, the archive is extracted beside itself, using the folder
            ' part of the source path.
            If ComboBox_Destination_File.Text = "" Then

                a_path_details = ReturnPathDetails(ComboBox_Source_File.Text)

            Else

                a_path_details = ReturnPathDetails(ComboBox_Destination_File.Text)

            End If
            ' The destination box is overwritten with only the folder part, and UnZip reads this
            ' box again to choose the folder it creates.
            ComboBox_Destination_File.Text = a_path_details(0) + a_path_details(1)
            Destination_File_Name = ReturnCorrectFileName(ComboBox_Destination_File.Text)

            Dim Unzipped As Boolean = UnZip(Source_File_Name, Destination_File_Name)

            ' The delete runs only when the box is checked and UnZip copied the archive's items,
            ' not when it skipped the copy or logged an error.
            If CheckBox_Delete_Source_File.Checked = True And Unzipped Then
                File.Delete(Source_File_Name)
            End If
        End If
        ' Button_Unzip is shown again even when the associated-file check stopped the work,
        ' because UnZip hides it.
        Button_Unzip.Visible = True

        EmailWorkingOff()

    End Sub

    Private Sub ComboBox_Source_File_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Source_File.SelectedIndexChanged

        ' The Unzip button appears only when the last three characters of the source text are ZIP
        ' in any letter case and Copy File is checked; "data.zip" qualifies, while "data.zip.bak"
        ' does not.
        If Strings.Right(UCase(ComboBox_Source_File.Text), 3) = "ZIP" And CheckBox_Copy_File.Checked = True Then
            Button_Unzip.Visible = True
        Else
            Button_Unzip.Visible = False
        End If

    End Sub

    Private Sub CheckBox_Index_Search_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Index_Search.CheckedChanged

        ' Checking index search clears and hides both the not-found and first-match options;
        ' unchecking shows them again but leaves them unchecked.
        If CheckBox_Index_Search.Checked Then
            CheckBox_Include_Not_Found.Checked = False
            CheckBox_Include_Not_Found.Visible = False

            CheckBox_Display_First_Match.Visible = False
            CheckBox_Display_First_Match.Checked = False

        Else
            CheckBox_Include_Not_Found.Visible = True
            CheckBox_Display_First_Match.Visible = True

        End If

    End Sub

    Private Sub Button_Filter_Convert_To_Columns_Click(sender As Object, e As EventArgs) Handles Button_Filter_Convert_To_Columns.Click
        ' When macro recording is on, the action name "Filter_Convert_To_Columns_Click" is
        ' recorded before the work runs.
        If gv_macro_record = True Then
            Macro_Output_Button("Filter_Convert_To_Columns_Click")
        End If

        Filter_Convert_To_Columns_Click()


    End Sub
    Private Sub Filter_Convert_To_Columns_Click()

        '==========================================================================================
        ' Filter_Convert_To_Columns_Click
        ' Scanning from the start of the file, it looks for the Start of Field.
        ' Then, from that point until it finds the End of Field, it looks for label char such as |
        ' When found, the first column is saved.  If multiple occurances found that do not have a label char,
        ' they are ignored, 
        ' When the End of Field is found, it stops looking for |label char | 
        ' At the end, it generates a Column Heading file and a Column Data file.
        '==========================================================================================

        WorkingOn()
        Dim include As Boolean
        Dim ts2 As StreamWriter
        Dim ts3 As StreamReader
        Dim v_file As String
        ' Per-record working lists, used from index 1 with index 0 left empty: available_columns
        ' holds each label seen in the current record and v_record_count how many times it
        ' repeated. Going past index 1000 throws, and the surrounding Try logs the error.
        Dim available_columns(1000) As String
        Dim v_column_index As Short
        Dim v_count_available_columns As Short
        Dim v_record_count(1000) As Short
        Dim v_duplicate_column As Boolean
        v_column_index = 0
        Dim x_available_columns() As String
        Dim v_header_line As String
        ' File-wide lists in first-seen order: each unique label keeps the largest repeat count
        ' any single record gave it, and that count sets how many header columns it gets.
        Dim available_columns_unique(1000) As String
        Dim available_columns_unique_count(1000) As Short
        Dim v_count_available_columns_unique As Short
        v_count_available_columns_unique = 0


        ' The markers are trimmed because the later prefix comparisons use these texts exactly,
        ' upper-cased.
        ComboBox_Filter_Start_Of_Record.Text = ComboBox_Filter_Start_Of_Record.Text.Trim
        ComboBox_Filter_End_Of_Record.Text = ComboBox_Filter_End_Of_Record.Text.Trim

        v_file = ReturnCorrectFileName(ComboBox_File_Name.Text)
        Dim TheRecord_Label As String
        Dim theline As String

        Dim v_char_length As String
        Dim v_position_end_of_record As Integer
        Dim set_max_column_duplicates As Int16
        Dim v_start_compare As String
        Dim v_end_compare As String
        Dim v_end_of_field As String
        Dim v_End_Of_Record As String
        Dim max_filter_end As Integer
        Dim count_lines_per_header As Integer
        Dim v_maximum_lines As Short
        ' The label character separates a line's label from its value. When it is empty and the
        ' file is not XML, each line is treated as one field instead, in the Else branch below.
        v_End_Of_Record = TextBox_Filter_End_Label_Char.Text
        v_start_compare = UCase(ComboBox_Filter_Start_Of_Record.Text)
        ' The prefix lengths for the marker tests; an empty marker has length 0, and its empty
        ' prefix matches every line.
        v_char_length = Len(v_start_compare)
        v_end_compare = UCase(ComboBox_Filter_End_Of_Record.Text)
        v_end_of_field = Len(v_end_compare)

        include = True
        v_duplicate_column = False

        Dim available_columns_array() As String
        Dim available_columns_all_data As Boolean
        available_columns_all_data = False
        v_header_line = ""

        ' This cap limits how many times one label may repeat within a record; repeats beyond it
        ' get no column of their own.
        set_max_column_duplicates = NumericUpDown_Filter_MaximumDuplicates.Value

        If ComboBox_Filter_Start_Of_Record.Text <> "" Then
            AddDropDownItem(ComboBox_Filter_Start_Of_Record)
        End If

        If ComboBox_Filter_End_Of_Record.Text <> "" Then
            AddDropDownItem(ComboBox_Filter_End_Of_Record)
        End If

        If ComboBox_File_Name.Text <> "" Then
            AddDropDownItem(ComboBox_File_Name)
        End If
        If ComboBox_Header_File.Text <> "" Then
            AddDropDownItem(ComboBox_Header_File)
        End If

        ' CheckFileDate may return a different path, and every later read uses the path it
        ' returns.
        v_file = CheckFileDate(v_file)
        ' An XML input with no label character is flattened first and then read with "|" as its
        ' label character.
        If File.Exists(v_file) And TextBox_Filter_End_Label_Char.Text = "" Then
            If Path.GetExtension(UCase(v_file)) = ".XML" Then
                XMLFileCheck(v_file, "")
                FlattenXML(v_file, v_start_compare, v_char_length, v_end_compare, v_end_of_field)
                v_End_Of_Record = "|"
            End If
        End If

        If File.Exists(v_file) Then

            ' The header-line option and the match count are reset before the run; the header line
            ' is set to 1 once output is written.
            NumericUpDown_Header_Line.Value = 0
            Label_Matches_Count_Filter.Text = 0
            v_position_end_of_record = 0
            ' Labeled mode makes two passes over the same file: one to size the columns and one to
            ' fill them.
            If v_End_Of_Record <> "" Then


                ts3 = New StreamReader(v_file)

                Try

                    ' Each outer iteration consumes either one line outside a record, because
                    ' include is still True at the inner loop test, or one whole record from its
                    ' start line to its end line.
                    Do

                        v_column_index = 0

                        Do

                            'Go until start of column data
                            theline = ts3.ReadLine
                            ' include is False while inside a record, so every line after the
                            ' start line is taken until the end test succeeds; the start line
                            ' itself is also parsed for a label.
                            If UCase(Strings.Left(theline, v_char_length)) = v_start_compare Or include = False Then


                                include = False
                                If include = False Then

                                    ' A line counts only when it splits into at least two parts
                                    ' and the part after the first separator is non-empty:
                                    ' "Name|Bob" gives the label Name, while "Name|" and "Notes"
                                    ' are skipped.
                                    x_available_columns = theline.Split(v_End_Of_Record)
                                    If x_available_columns.Length > 1 Then
                                        If x_available_columns(1) <> "" Then
                                            TheRecord_Label = x_available_columns(0)
                                            v_duplicate_column = False
                                            If v_column_index > 0 Then
                                                ' With a cap of 2, a label's first line adds an
                                                ' entry with count 1 and its second raises that
                                                ' entry to 2. A third finds the count at the cap and
                                                ' adds a second entry with count 1.
                                                For i2 = 1 To v_column_index
                                                    If available_columns(i2) = TheRecord_Label Then
                                                        If v_record_count(i2) < set_max_column_duplicates Then
                                                            v_record_count(i2) = v_record_count(i2) + 1
                                                            v_duplicate_column = True
                                                        End If
                                                    End If
                                                Next
                                            End If
                                            If v_duplicate_column = False Then
                                                v_column_index = v_column_index + 1
                                                available_columns(v_column_index) = TheRecord_Label
                                                v_record_count(v_column_index) = 1
                                            End If
                                        End If
                                    End If


                                End If


                                ' A record ends at the end marker or at end of file. The test runs
                                ' only on the start line and the lines inside the record, so a
                                ' start line that also matches the end marker forms a one-line
                                ' record.
                                If UCase(Strings.Left(theline, v_end_of_field)) = v_end_compare Or ts3.EndOfStream = True Then
                                    include = True
                                End If
                            End If

                        Loop Until include = True

                        ' look for unique columns

                        If v_column_index > 0 Then
                            ' Each of this record's labels is merged into the file-wide list; a
                            ' known label keeps the larger of its stored count and this entry's
                            ' count, so Name in the cap-2 example ends at 2. The working slots are
                            ' then cleared for the next record.
                            For i = 1 To v_column_index
                                available_columns_all_data = False
                                ' loop looking for unique columns, numbering for duplicates.
                                If v_count_available_columns_unique > 0 Then

                                    For i2 = 1 To v_count_available_columns_unique

                                        If available_columns_unique(i2) = available_columns(i) Then
                                            If v_record_count(i) > available_columns_unique_count(i2) Then
                                                available_columns_unique_count(i2) = v_record_count(i)
                                            End If
                                            available_columns_all_data = True
                                            Exit For
                                        End If
                                    Next


                                End If


                                If available_columns_all_data = False Then
                                    v_count_available_columns_unique = v_count_available_columns_unique + 1
                                    available_columns_unique(v_count_available_columns_unique) = available_columns(i)
                                    available_columns_unique_count(v_count_available_columns_unique) = v_record_count(i)

                                End If

                                available_columns(i) = ""
                                v_record_count(i) = 0

                            Next
                        End If


                        ' This progress count covers both records and lines outside records.
                        v_position_end_of_record = v_position_end_of_record + 1

                        Label_Line_Number.Text = v_position_end_of_record

                        DoEvents()
                    Loop Until ts3.EndOfStream = True
                Catch ex As Exception
                    ErrorLog("Filter_Convert_To_Columns_Click", ex.Message)
                Finally
                    ts3.Close()
                    ts3.Dispose()

                End Try


                Dim v_available_columns_available As String
                Dim v_available_columns_name() As String

                ' Write header line to a temp file.
                ' First construct header line.
                ReDim available_columns_array(1000)
                v_count_available_columns = 0
                ' Each unique label is written once per allowed repeat, quoted and followed by
                ' "|": A with count 2 and B with count 1 give "A"|"A"|"B"| and three slots. The
                ' order of those slots also fixes the order of the data columns.
                For i = 1 To v_count_available_columns_unique
                    For i2 = 1 To available_columns_unique_count(i)
                        v_header_line = v_header_line & ("""") & available_columns_unique(i) & ("""") & "|"
                        v_count_available_columns = v_count_available_columns + 1
                        available_columns_array(v_count_available_columns) = available_columns_unique(i)
                    Next
                Next


                ' One value slot is made per header column, indexed from 1 to match
                ' available_columns_array.
                ReDim v_available_columns_name(v_count_available_columns)
                v_header_line = v_header_line.TrimEnd(",")
                Dim OutFile3 As String
                OutFile3 = ("C:\FileFilter\%FF%\ColumnHeader.csv")
                OutFile3 = ReturnCorrectFileName(OutFile3)
                ts2 = New StreamWriter(OutFile3)
                ts2.WriteLine(v_header_line)
                ts2.Close()
                ts2.Dispose()
                ' Then Write colum Data file
                Dim OutFile2 As String
                OutFile2 = ("C:\FileFilter\%FF%\ColumnData.csv")
                OutFile2 = ReturnCorrectFileName(OutFile2)
                Dim x As String
                x = ""
                Dim v_write_line As Boolean
                v_write_line = False
                Try
                    ' The second pass repeats the same record detection; include is True again
                    ' after the first pass, so reading starts outside a record.
                    ts3 = New StreamReader(v_file)
                    ts2 = New StreamWriter(OutFile2)
                    v_position_end_of_record = 0
                    Do

                        v_column_index = 0

                        Do

                            'Go until start of column data
                            theline = ts3.ReadLine
                            If UCase(Strings.Left(theline, v_char_length)) = v_start_compare Or include = False Then

                                include = False

                                If include = False Then

                                    x_available_columns = theline.Split(v_End_Of_Record)
                                    If x_available_columns.Length > 1 Then
                                        If x_available_columns(1) <> "" Then
                                            TheRecord_Label = x_available_columns(0)
                                            ' The value is everything after the label and one
                                            ' separator character: "Name|Bob|Jr" gives the label
                                            ' Name and the value "Bob|Jr".
                                            v_available_columns_available = Strings.Right(theline, Len(theline) - Len(TheRecord_Label) - 1)
                                            v_duplicate_column = False
                                            Dim v_slot_found As Boolean
                                            Dim v_slot_offset As Short
                                            v_slot_found = False

                                            ' The label's first header column is found, then the
                                            ' first empty slot at or after it. With A in columns 1
                                            ' and 2, a record's first A goes to column 1 and its
                                            ' second to column 2 at offset 1. A value is stored
                                            ' only while that offset is below the cap, and the
                                            ' search stops at the first matching column either
                                            ' way.
                                            For column_name_index = 1 To v_count_available_columns
                                                If available_columns_array(column_name_index) = TheRecord_Label Then

                                                    v_slot_offset = 0
                                                    v_slot_found = False
                                                    For index_slot = 0 To v_count_available_columns
                                                        If column_name_index + index_slot <= v_count_available_columns Then
                                                            If v_available_columns_name(column_name_index + index_slot) = "" Then
                                                                v_slot_offset = index_slot
                                                                v_slot_found = True
                                                                Exit For
                                                            End If
                                                        End If

                                                    Next
                                                    If v_slot_found = False Then
                                                        Exit For
                                                    End If
                                                    If v_slot_offset < set_max_column_duplicates Then
                                                        v_duplicate_column = True
                                                        v_write_line = True
                                                        theline = theline.Replace("""", "'")
                                                        If theline <> TheRecord_Label Then
                                                            v_available_columns_name(column_name_index + v_slot_offset) = v_available_columns_available
                                                        Else
                                                            v_available_columns_name(column_name_index + v_slot_offset) = theline
                                                        End If
                                                    End If
                                                    Exit For
                                                End If
                                            Next

                                        End If
                                    End If
                                End If

                                If UCase(Strings.Left(theline, v_end_of_field)) = v_end_compare Or ts3.EndOfStream = True Then
                                    include = True

                                End If
                            End If

                        Loop Until include = True

                        ' Write data to file

                        x = ""
                        ' A row is written only for a record that filled at least one slot. Each
                        ' slot is quoted, followed by "|" and then cleared, so the next record
                        ' starts empty, and the match count on the form rises by one.
                        If v_write_line = True Then
                            For index_slot = 1 To v_count_available_columns
                                x = x & ("""") & v_available_columns_name(index_slot) & ("""") & "|"

                                v_available_columns_name(index_slot) = ""
                            Next
                            x.TrimEnd("|")
                            ts2.WriteLine(x)
                            Label_Matches_Count_Filter.Text = Label_Matches_Count_Filter.Text + 1
                        End If
                        v_write_line = False

                        DoEvents()

                    Loop Until ts3.EndOfStream = True
                Catch ex As Exception
                    ErrorLog("Filter_Convert_To_Columns_Click '1", ex.Message)
                Finally
                    ts3.Close()
                    ts3.Dispose()

                    ts2.Close()
                    ts2.Dispose()

                    ComboBox_File_Name.Text = OutFile2
                    ComboBox_Header_File.Text = OutFile3
                    CheckBox_Quotes.Checked = True
                    CheckBox_Pipe.Checked = True
                    NumericUpDown_Header_Line.Value = 1

                End Try

            Else

                ' If the record for an entry runs over to an new line or past the recordset end then write it.
                Dim ComboBox_Filter_Start_Of_Record_compare = UCase(ComboBox_Filter_Start_Of_Record.Text).Trim
                Dim ComboBox_Filter_End_Of_Record_compare = UCase(ComboBox_Filter_End_Of_Record.Text).Trim

                ' Unlabeled mode treats every line as one field and pads records so that their end
                ' lines land in the same column. This first scan finds that column: the position,
                ' counted from 1 at the start line, of the latest end line in any record.
                v_position_end_of_record = 0
                v_duplicate_column = False
                ' With both markers empty no scan is made, and the limit falls back to 1 below.
                If ComboBox_Filter_Start_Of_Record_compare <> "" Or ComboBox_Filter_End_Of_Record_compare <> "" Then

                    ts3 = New StreamReader(v_file)

                    Try

                        Do
                            theline = ts3.ReadLine

                            v_position_end_of_record = v_position_end_of_record + 1

                            ' IndexOf returning 0 on the upper-cased, trimmed line means the line
                            ' begins with the marker, and the start test wins when both markers
                            ' match. A start line at 1, two data lines and an end line at 4 give
                            ' 4; a later record ending at 3 leaves it at 4.
                            If UCase(theline).Trim.IndexOf(ComboBox_Filter_Start_Of_Record_compare) = 0 Then
                                v_position_end_of_record = 1
                            ElseIf UCase(theline).Trim.IndexOf(ComboBox_Filter_End_Of_Record_compare) = 0 Then

                                If v_position_end_of_record > max_filter_end Then
                                    max_filter_end = v_position_end_of_record
                                End If

                            End If

                        Loop Until v_maximum_lines = 2 Or ts3.EndOfStream = True

                    Catch ex As Exception
                        ErrorLog("Filter_Convert_To_Columns_Click '2", ex.Message)

                    Finally
                        ts3.Close()
                    End Try

                End If

                If count_lines_per_header = 0 Then
                    count_lines_per_header = 1
                End If

                ' With no end marker seen, as when a marker is empty and so matches every line,
                ' the limit is one line and no record is padded.
                If max_filter_end = 0 Then
                    max_filter_end = 1
                End If



                Dim OutFile2 As String
                OutFile2 = ("C:\FileFilter\%FF%\ColumnData.csv")
                OutFile2 = ReturnCorrectFileName(OutFile2)
                Dim Key_Data As String
                Key_Data = ""
                Dim v_line_position As Integer
                v_line_position = 1
                Dim stringX As New System.Text.StringBuilder

                Dim End_of_Record_Detected As Boolean

                End_of_Record_Detected = False

                ' From here on, "|" is the separator between output fields.
                v_End_Of_Record = "|"
                v_position_end_of_record = 0

                Try
                    ts2 = New StreamWriter(OutFile2)
                    ts3 = New StreamReader(v_file)


                    ' Second pass: every line becomes one quoted, trimmed field, and a row is
                    ' written at each end marker. As in the first pass, the markers are matched
                    ' against the line upper-cased and trimmed.
                    Do

                        theline = ts3.ReadLine
                        v_position_end_of_record = v_position_end_of_record + 1


                        ' If Header record then reset the positions and end of record flag
                        If UCase(theline).Trim.IndexOf(v_start_compare) = 0 Then
                            ' A start line restarts the count at 1, so the padding is measured
                            ' within each record.
                            v_position_end_of_record = 1
                            End_of_Record_Detected = False
                        End If

                        v_line_position = v_line_position + 1

                        ' With a limit of 4, a record REC, a, END ends at position 3, so one extra
                        ' "|" is added. The row is written as "REC"|"a"||"END", and END sits in
                        ' column 4 like the end lines of longer records.
                        If UCase(theline).Trim.IndexOf(v_end_compare) = 0 Then

                            If v_position_end_of_record < max_filter_end Then
                                For index_slot As Integer = v_position_end_of_record To max_filter_end - 1
                                    stringX.Append(v_End_Of_Record)
                                Next
                            End If
                            End_of_Record_Detected = True
                        End If


                        stringX.Append("""" & theline.Trim & """")

                        ' Until the end line each field is followed by "|"; the end line closes
                        ' the row, which is written and the builder emptied. Lines between an end
                        ' line and the next start line each become a one-field row, because the
                        ' flag stays set.
                        If End_of_Record_Detected = False Then
                            stringX.Append(v_End_Of_Record)
                        Else
                            Key_Data = stringX.ToString
                            stringX.Length = 0
                            ts2.WriteLine(Key_Data)
                        End If

                    Loop Until ts3.EndOfStream = True

                Catch ex As Exception
                    ErrorLog("Filter_Convert_To_Columns_Click '3", ex.Message)
                Finally
                    stringX = Nothing

                    ' ts2, and ts3 when the first pass was skipped, are Nothing if opening failed.
                    If ts3 IsNot Nothing Then
                        ts3.Close()
                        ts3.Dispose()
                    End If
                    If ts2 IsNot Nothing Then
                        ts2.Close()
                        ts2.Dispose()
                    End If

                End Try

                ' This mode writes no separate header file, so both boxes name the data file.
                ComboBox_File_Name.Text = OutFile2
                ComboBox_Header_File.Text = OutFile2
                CheckBox_Quotes.Checked = True
                CheckBox_Pipe.Checked = True
                NumericUpDown_Header_Line.Value = 1

            End If
        End If


        WorkingOff()
    End Sub


End Class
