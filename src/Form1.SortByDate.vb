Imports System.IO
Imports System.Text
Imports System.IO.Path

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub File_Sort_By_Date_Click()
        'sort the files by date changed like the CLI
        'doesnt work with csv
        'get listbox items and split date files into individual items then index the date
        'sort and display date order. sort by date created here
        Dim aPos As Integer
        ' The arrays are used from index 1. Slot 0 stays empty so group k sits at index k.
        Dim aArraySize As Integer = 50
        Dim aDateIndex(aArraySize) As String
        Dim aEndPos(aArraySize) As Integer
        Dim aStartPos(aArraySize) As Integer
        Dim aLastPos As Integer = ListBox_Results.Items.Count - 1
        Dim aCurrentItem As String = ""
        Dim aFileDateCount As Integer = 0
        Dim aItemSearch As Short
        Dim aDateSearch As String = ""
        Dim aDateText As String = ""

        '3/16/2014 5:26:46 AM
        '2014 - 03 - 16 05:26: 46
        'Date Description
        'Long date pattern        dddd, MMMM dd, yyyy
        'Long time pattern        h:mm:ss tt
        'Sortable date            yyyy '-' MM '-' dd 'T' HH':'mm':'ss
        'Sortable date and time for UTC    yyyy '-' MM '-' dd HH':'mm':'ss

        If aLastPos > 0 Then
            If ListBox_Results.Items.Item(aLastPos) <> "" Then
                ' Ends the list with a blank row so the last group also carries a separator once
                ' it is moved up in the order.
                ListBox_Results.Items.Add("")
                aLastPos = aLastPos + 1
            End If
        End If

        If CheckBox_Display_File_Created_Date.Checked = True Then
            aDateSearch = "Created: "
        End If
        If CheckBox_Display_File_Updated_Date.Checked = True Then
            ' With both boxes checked, Updated wins. With neither checked the search text stays
            ' empty, IndexOf returns 0 for every row and each row becomes its own group. The
            ' handlers below hide the sort button in that case.
            aDateSearch = "Updated: "
        End If
        For aPos = 0 To aLastPos
            aCurrentItem = ListBox_Results.Items.Item(aPos)
            aItemSearch = aCurrentItem.IndexOf(aDateSearch)
            If aItemSearch > -1 Then
                'found an item with File in it
                aFileDateCount = aFileDateCount + 1

                ' All three arrays grow together in steps of 50 before slot aFileDateCount is
                ' written, so the index never passes the upper bound.
                If aFileDateCount > aArraySize Then
                    aArraySize = aArraySize + 50
                    ReDim Preserve aDateIndex(aArraySize)
                    ReDim Preserve aStartPos(aArraySize)
                    ReDim Preserve aEndPos(aArraySize)
                End If

                'last item, mark end pos
                If aFileDateCount > 1 Then
                    ' A new date row closes the previous group at the row just above it.
                    aEndPos(aFileDateCount - 1) = aPos - 1
                End If
                'extract date
                '3/16/2014 5:26:46 AM
                '2014 - 03 - 16 5:26: 46
                aItemSearch = aItemSearch + 10
                ' IndexOf is 0-based and Mid is 1-based, and both labels are 9 characters long, so
                ' adding 10 points Mid at the first character after the label. Example: a label
                ' found at index 0 gives a Mid start of 10, the character right after "Created: ".
                aDateText = Mid(aCurrentItem, aItemSearch, 19)

                aDateIndex(aFileDateCount) = ReturnSortableDate(aDateText)
                aStartPos(aFileDateCount) = aPos
            End If
        Next

        'sort dates
        Dim aTemp As String = ""
        Dim L As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim Z As Integer
        ' With no group or a single group, the rows are left in their order.
        If aFileDateCount > 1 Then
            ' The last group runs to the end of the list. Rows above the first date row belong to
            ' no group and are not copied back.
            aEndPos(aFileDateCount) = aLastPos
            ' Bubble sort over groups 1 to aFileDateCount. Start and end rows are swapped along
            ' with the date so each group stays whole. Equal dates keep their order because only >
            ' swaps.
            For X = 1 To aFileDateCount - 1
                For Y = 1 To aFileDateCount - 1
                    If aDateIndex(Y) > aDateIndex(Y + 1) Then
                        aTemp = aDateIndex(Y)
                        aDateIndex(Y) = aDateIndex(Y + 1)
                        aDateIndex(Y + 1) = aTemp
                        L = aStartPos(Y)
                        aStartPos(Y) = aStartPos(Y + 1)
                        aStartPos(Y + 1) = L
                        L = aEndPos(Y)
                        aEndPos(Y) = aEndPos(Y + 1)
                        aEndPos(Y + 1) = L
                    End If
                Next Y
            Next X
            ' ListBox_FolderList holds the rebuilt order for a moment and is cleared again
            ' afterwards.
            ListBox_FolderList.Items.Clear()
            For Y = 1 To aFileDateCount
                For Z = aStartPos(Y) To aEndPos(Y)
                    ListBox_FolderList.Items.Add(ListBox_Results.Items.Item(Z))
                Next Z
            Next Y
            ListBox_Results.Items.Clear()
            For Z = 0 To ListBox_FolderList.Items.Count - 1
                ListBox_Results.Items.Add(ListBox_FolderList.Items.Item(Z))
            Next
            ListBox_FolderList.Items.Clear()
        End If

    End Sub

    Private Function ReturnSortableDate(ByVal source As String)
        'sort date order
        Dim aDateValue As Date = Date.Parse(source)
        ' The "u" format is fixed width, yyyy-MM-dd HH:mm:ssZ, so comparing these strings as plain
        ' text orders them by date. It appends the Z without converting the time, so the order of
        ' the listed local times is unchanged.
        Return aDateValue.ToString("u")
    End Function

    Private Sub DisplayPlusAndMinusButtons()
        'Display Plus and Minus Sign Buttons
        If CheckBox_Display_File_Name.Checked = True Then
            Button_FilePrevious.Visible = True
            Button_FileNext.Visible = True
        Else
            Button_FilePrevious.Visible = False
            Button_FileNext.Visible = False
        End If
    End Sub

    Private Sub CheckBox_Display_File_Created_Date_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Display_File_Created_Date.CheckedChanged
        '13-Apr-2014

        If CheckBox_Display_File_Created_Date.Checked = True And CheckBox_CSV.Checked = False Then
            ' The sort button appears only when a date box is checked and CSV output is off. It is
            ' hidden only once both date boxes are clear.
            Button_File_Sort_By_Date.Visible = True
        End If

        If CheckBox_Display_File_Created_Date.Checked = False And CheckBox_Display_File_Updated_Date.Checked = False Then
            Button_File_Sort_By_Date.Visible = False
        End If

        DisplayPlusAndMinusButtons()

    End Sub

    Private Sub CheckBox_Display_File_Updated_Date_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Display_File_Updated_Date.CheckedChanged
        '13-Apr-2014

        If CheckBox_Display_File_Updated_Date.Checked = True And CheckBox_CSV.Checked = False Then
            Button_File_Sort_By_Date.Visible = True
        End If

        If CheckBox_Display_File_Updated_Date.Checked = False And CheckBox_Display_File_Created_Date.Checked = False Then
            Button_File_Sort_By_Date.Visible = False
        End If

        DisplayPlusAndMinusButtons()

    End Sub

    Private Function StripHTML(ByVal source As String) As String

        Dim output As String
        Try

            'get rid of HTML tags
            output = source

            ' -- remove line breaks
            output = source.Replace(Chr(13), "")
            ' Line breaks must go before the block removals below. In those patterns the dot does
            ' not match a line break, so a head, script or style block spread over several lines
            ' would otherwise survive.
            output = output.Replace(Chr(10), "")
            ' The clipboard's header lines (Version:, StartHTML: ...) end where the HTML starts. A
            ' line break put there is where the cut at the end drops the header, and only it.
            output = output.Insert(Math.Max(output.IndexOf("<"), 0), Chr(13))

            ' -- removes any tabs (the code for a tab is actually 5 spaces in HTML)
            output = output.Replace(Chr(9), String.Empty)

            ' -- replace mutiple spaces with single space 
            output = System.Text.RegularExpressions.Regex.Replace(output, "( )+", " ")

            ' -- remove everything in between and including the <head> tags (title, meta data, etc)
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*head([^>])*>", "<head>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(<( )*(/)( )*head( )*>)", "</head>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Opening and closing tags were first rewritten to the bare forms so this pattern can
            ' find them. The .* is greedy, so with several blocks everything from the first
            ' opening tag to the last closing tag goes, including text between the blocks.
            output = System.Text.RegularExpressions.Regex.Replace(output, "(<head>).*(</head>)", String.Empty, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' -- remove everything in between and including the <script> tags
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*script([^>])*>", "<script>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(<( )*(/)( )*script( )*>)", "</script>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Greedy in the same way as the head removal above.
            output = System.Text.RegularExpressions.Regex.Replace(output, "(<script>).*(</script>)", String.Empty, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' -- remove everything in between and including the <style> tags
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*style([^>])*>", "<style>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(<( )*(/)( )*style( )*>)", "</style>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(<style>).*(</style>)", String.Empty, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' -- insert markers in places of <td> tags
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*td([^>])*>", Chr(4), System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' -- insert markers in places of <th> tags
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*th([^>])*>", Chr(4), System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' -- insert line breaks in places of <BR> and <LI> tags
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*br( )*>", Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*li( )*>", Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' -- insert line breaks in place of <P>, <div> and <tr> tags
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*div([^>])*>", Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*tr([^>])*>", Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' These patterns match any tag whose name starts with the same letters, such as <pre>
            ' for p. They must run before the catch-all tag removal below, which would otherwise
            ' drop these tags without leaving a line break.
            output = System.Text.RegularExpressions.Regex.Replace(output, "<( )*p([^>])*>", Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' -- remove any tags not covered in the above code, <font>,<a>,</a>,<img>,etc
            output = System.Text.RegularExpressions.Regex.Replace(output, "<[^>]*>", String.Empty, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' -- replace entities
            output = System.Text.RegularExpressions.Regex.Replace(output, " ", " ", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&bull;", " * ", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&lsaquo;", "<", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&rsaquo;", ">", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&trade;", "(tm)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&frasl;", "/", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&lt;", "<", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&gt;", ">", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&copy;", "(c)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "&reg;", "(r)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Chr(160) is the non-breaking space; it is removed rather than turned into a space.
            output = System.Text.RegularExpressions.Regex.Replace(output, Chr(160), "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            'remove ASCII codes higher than 127
            output = System.Text.RegularExpressions.Regex.Replace(output, "[®" & ChrW(173) & ChrW(173) & ChrW(173) & ChrW(173) & ChrW(173) & ChrW(173) & "-ÿ]", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "[{-«]", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' remove any remaining escape characters &az;
            ' for example if &amp; was missed above
            output = System.Text.RegularExpressions.Regex.Replace(output, "&(.{2,6});", String.Empty, System.Text.RegularExpressions.RegexOptions.IgnoreCase)


            ' now reduce all double-spaces that may have been created by removing the HTML into single spaces
            'mod to leave <cr><cr> for row breaks
            output = output.Replace(Chr(10), Chr(13))
            output = System.Text.RegularExpressions.Regex.Replace(output, "(" & Chr(13) & ")( )+(" & Chr(13) & ")", Chr(13) & Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(" & Chr(9) & ")( )+(" & Chr(9) & ")", Chr(9) & Chr(9), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(" & Chr(9) & ")( )+(" & Chr(13) & ")", Chr(9) & Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(" & Chr(13) & ")( )+(" & Chr(9) & ")", Chr(13) & Chr(9), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(" & Chr(13) & ")(" & Chr(9) & ")+(" & Chr(13) & ")", Chr(13) & Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, "(" & Chr(13) & ")(" & Chr(9) & ")+", Chr(13) & Chr(9), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Chr(4) marks where a td or th tag stood. Only a marker separated from a line break
            ' by a single space is dropped here; other markers stay in the text.
            output = System.Text.RegularExpressions.Regex.Replace(output, Chr(13) & " " & Chr(4), Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            output = System.Text.RegularExpressions.Regex.Replace(output, Chr(4) & " " & Chr(13), Chr(13), System.Text.RegularExpressions.RegexOptions.IgnoreCase)

            ' Replace works in one pass over non-overlapping pairs, so a run of three or four
            ' breaks still ends up as two.
            output = output.Replace(Chr(13) & Chr(13), Chr(13))  'remove blank rows

            'new line has to be Chr(13) only for Listbox
            output = output.Substring(output.IndexOf(vbCr))
            StripHTML = output

        Catch
            ' Any failure in the steps above ends here, and the caller gets the source text back
            ' unchanged.
            MessageBox.Show("Error")
            Return source
        End Try

    End Function

    Private Sub Button_FileNext_Click(sender As System.Object, e As System.EventArgs) Handles Button_FileNext.Click
        'search for the next item in the file results and display it
        'results are seperated by blank rows
        Dim aCurrentPos As Integer
        Dim aLastPos As Integer = ListBox_Results.Items.Count - 1
        Dim aFoundBlankRow As Boolean = False
        Dim aScrollY As Short  ' used to scroll displayed listbox

        ' aCurrentPos is still 0 at this point, so this test only asks for at least two rows.
        If aLastPos > -1 And aCurrentPos < aLastPos Then
            'make sure listbox not empty
            aCurrentPos = ListBox_Results.SelectedIndex
            ' With nothing selected SelectedIndex is -1, so the search starts from the first row.
            If aCurrentPos < 0 Then
                aCurrentPos = 0
            End If
            'make sure not already a blank line
            If ListBox_Results.Items.Item(aCurrentPos) = "" Then
                aCurrentPos = aCurrentPos + 1
            End If

            'start at the next line and search for next blank line
            'this is the next folder
            For i = aCurrentPos To aLastPos
                If ListBox_Results.Items.Item(i) = "" Then
                    'position at next folder after blank line
                    aCurrentPos = i + 1
                    aFoundBlankRow = True
                    Exit For
                End If
            Next i

            If aFoundBlankRow = False Then
                'dont have another folder so stay where you are
                aCurrentPos = aLastPos
            End If

            ' A blank found on the last row would put the position one past the end.
            If aCurrentPos > aLastPos Then
                aCurrentPos = aLastPos
            End If

            ListBox_Results.SelectedIndex = aCurrentPos
            'scroll to selected line at top of list   
            aScrollY = aCurrentPos - 5
            If aScrollY < 0 Then
                aScrollY = 0
            End If
            ' TopIndex is set five rows above the selection, never below 0, so a few rows above
            ' the selected one stay in view.
            ListBox_Results.TopIndex = aScrollY
            Listbox_Results_Selected()
        End If


    End Sub

    Private Sub Button_FilePrevious_Click(sender As System.Object, e As System.EventArgs) Handles Button_FilePrevious.Click
        'search for the previous item in the file results and display it
        'results are seperated by blank rows
        Dim aCurrentPos As Integer
        Dim aLastPos As Integer = ListBox_Results.Items.Count - 1
        Dim aFoundBlankRow As Boolean = False
        Dim aScrollY As Short  ' used to scroll displayed listbox

        aCurrentPos = ListBox_Results.SelectedIndex
        ' Nothing happens when nothing is selected or the first row is selected.
        If aLastPos > -1 And aCurrentPos > 0 Then
            'make sure listbox not empty
            'make sure not already a blank line
            If ListBox_Results.Items.Item(aCurrentPos) = "" Then
                aCurrentPos = aCurrentPos - 1
            End If

            ' The scan starts at the current row and stops at the blank row above the current
            ' group. The selection therefore lands on the last row of the group before it, not its
            ' first row.
            For i = aCurrentPos To 0 Step -1
                'start at the previous line and search for previous blank line
                'this is the previous folder
                If ListBox_Results.Items.Item(i) = "" Then
                    'position at previous folder before blank line
                    aCurrentPos = i - 1
                    aFoundBlankRow = True
                    Exit For
                End If
            Next i

            If aFoundBlankRow = False Then
                'dont have another folder so stay where you are
                aCurrentPos = 0
            End If

            If aCurrentPos < 0 Then
                aCurrentPos = 0
            End If

            ListBox_Results.SelectedIndex = aCurrentPos
            'scroll to selected line at top of list
            aScrollY = aCurrentPos - 5
            If aScrollY < 0 Then
                aScrollY = 0
            End If
            ListBox_Results.TopIndex = aScrollY
        End If

    End Sub

    Private Sub Button_Edit_RunChecks_Click(sender As System.Object, e As System.EventArgs) Handles Button_Edit_RunChecks.Click
        ' Empty text is not added to the drop-down list.
        If ComboBox_Edit_FileToSearch.Text <> "" Then
            AddDropDownItem(ComboBox_Edit_FileToSearch)
        End If

        Edit_RunChecks()
    End Sub


End Class
