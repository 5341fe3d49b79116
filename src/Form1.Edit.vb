' Reads a fixed-column text file into the edit tab, recomputes several numeric fields, writes
' subtotal and total lines from those results, and shows the rewritten text beside the source with
' differing characters highlighted. Edit_RunChecks drives the work: it splits the lines into
' records that begin with "ODD ", then finds lines by prefix with LineFind or LineCriteriaFind and
' reads or overwrites fixed fields with GetTargetData, StoreTargetData and their Search variants.
' The finders share one piece of state, ListBox_Edit_CriteriaMatches, which they clear and refill
' with matching line indexes, so each result list must be used before the next find. Field
' positions passed to the helpers are 1-based, as with Mid, and stored numbers are left-padded
' with zeros to the field width.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Edit Amounts"
    ''' <summary>
    ''' Every write goes into ArrayLines in place, so later steps read values that earlier steps
    ''' stored; the per-record pass must run before the totals, because the totals read the ILDB
    ''' field at column 49 that the record pass rewrites.
    ''' </summary>
    Private Sub Edit_RunChecks()
        Dim v_FileName As String = ReturnCorrectFileName(ComboBox_Edit_FileToSearch.Text)
        Dim v_FileData As String = ReadFile(v_FileName)
        RichTextBox_Edit_Source.Text = v_FileData
        Dim v_Changed As String

        'strip out \n from start of each line and store in a new array:
        Dim ArrayLines As String()
        Dim ArrayLinesOriginal As String()
        ' ArrayLinesOriginal keeps the lines as read, so changed lines can be counted once all
        ' edits are done.
        ArrayLines = RichTextBox_Edit_Source.Lines
        ArrayLinesOriginal = RichTextBox_Edit_Source.Lines
        If ArrayLines.Count > 0 Then
            For v_idx As Integer = 0 To ArrayLines.Count - 1
                ' The trimmed text is also written to the original copy, so the trimming alone
                ' does not count as a change in the comparison at the end.
                ArrayLines(v_idx) = ArrayLines(v_idx).TrimStart(ControlChars.Lf) 'chr(10)
                ArrayLinesOriginal(v_idx) = ArrayLines(v_idx)
            Next
        End If

        Dim v_Record_Start(10000) As Integer, v_Record_End(10000) As Integer
        Dim v_RecordCount As Short

        v_RecordCount = 0
        If ArrayLines.Count > 0 Then
            For v_LineNoStart As Integer = 0 To ArrayLines.Count - 1
                If Strings.Left(ArrayLines(v_LineNoStart), 4) = "ODD " Then
                    v_RecordCount += 1
                    v_Record_Start(v_RecordCount) = v_LineNoStart
                    v_Record_End(v_RecordCount - 1) = v_LineNoStart - 1
                End If
            Next
        End If
        If v_RecordCount > 0 Then
            ' The last record ends at the final line of the file.
            v_Record_End(v_RecordCount) = ArrayLines.Count - 1
        End If
        Label_Edit_RecordCount.Text = v_RecordCount

        Dim v_TotalLaborHours As String = ""
        Dim v_Rate As String = ""
        Dim v_BudgetAmount As String = ""
        Dim v_Crew As String = ""

        'record loop
        For v_RecordNo As Integer = 1 To v_RecordCount
            ' Lists the ILDC lines of this record with offset 0, so each item is the ILDC line
            ' itself; none of the read or store helpers called in the inner loop touch the list
            ' box, so its items stay valid for the whole loop.
            LineFind(ArrayLines, v_Record_Start(v_RecordNo), v_Record_End(v_RecordNo), "ILDC", 0)
            If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
                'log matches
                For v_MatchedItem As Integer = 0 To ListBox_Edit_CriteriaMatches.Items.Count - 1
                    ' Hours and crew come from the first ILDE line at or after the ILDC line, the
                    ' rate from the nearest ILDB line at or before it; a missing line or a line
                    ' too short for the field yields an empty string, and CDbl then raises an
                    ' exception.
                    v_TotalLaborHours = GetTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), ">", "ILDE", 35, 14)
                    v_Crew = GetTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), ">", "ILDE", 65, 6)
                    v_Rate = GetTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), "<", "ILDB", 12, 15)

                    Dim v_LaborLoadFactor As Integer
                    ' Example: hours 200, rate 500, crew 1000 give 200*500/10000*(1000/1000) = 10;
                    ' adding 0.5 and truncating with Int gives 10, times 100 = 1000, so the factor
                    ' is a whole multiple of 100.
                    v_LaborLoadFactor = Int((CDbl(v_TotalLaborHours) * CDbl(v_Rate) / 10000 * (CDbl(v_Crew) / 1000)) + 0.5) * 100

                    Dim v_NewLaborWage As Integer
                    ' Written to the ILDE field at column 50, width 14, which does not overlap the
                    ' hours (35–48) or crew (65–70) fields read above.
                    StoreTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), ">", "ILDE", 50, 14, "0", v_LaborLoadFactor, "")
                    ' Continuing the example: 200*500 - 1000 = 99000, which is stored on the ILDC
                    ' line itself because the forward search starts on that line.
                    v_NewLaborWage = CDbl(v_TotalLaborHours) * CDbl(v_Rate) - v_LaborLoadFactor
                    StoreTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), ">", "ILDC", 5, 14, "0", v_NewLaborWage, "")

                    Dim v_NewBudgetAmount As String
                    ' Uses the same rounding as the factor but without the rate: 200/10000*1 =
                    ' 0.02, plus 0.5 truncates to 0, so the amount stays 200; it overwrites the
                    ' ILDB field at column 49, which the sums below read back.
                    v_NewBudgetAmount = CDbl(v_TotalLaborHours) - (Int(CDbl(v_TotalLaborHours) / 10000 * (CDbl(v_Crew) / 1000) + 0.5) * 100)
                    StoreTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), "<", "ILDB", 49, 14, "0", v_NewBudgetAmount, "")

                Next
            End If
        Next

        Dim v_LaborTotal As Integer
        Dim v_EquipmentTotal As Integer
        Dim v_LaborTotalCount As String = ""
        Dim v_EquipmentTotalCount As String = ""
        Dim v_LineTotal As Integer = 0
        Dim v_LineTotalLabor As Integer = 0
        Dim v_EquipmentLoad As Integer = 0
        Dim v_LineTotalLaborLoaded As Integer = 0
        Dim v_RateData As Integer = 0
        Dim v_RecLineCount As Short = 0

        'bank equipment totals in VRSAZ total positions:
        LineCriteriaFind(ArrayLines, 0, ArrayLines.Count - 1, "ILDC", "Z", 0, 20)
        ' The sum covers ILDC lines anywhere in the file whose first "Z" is at column 20; a line
        ' with an earlier "Z" does not match, because IndexOf reports the first occurrence.
        v_EquipmentTotalCount = ListBox_Edit_CriteriaMatches.Items.Count
        'equipment wage total:
        For v_MatchedItem As Integer = 0 To ListBox_Edit_CriteriaMatches.Items.Count - 1
            v_Rate = GetTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), "<", "ILDB", 12, 15)
            v_BudgetAmount = GetTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), "<", "ILDB", 49, 14)
            ' Each term is budget * rate / 100, for example 200 * 500 / 100 = 1000; the Integer
            ' total rounds the Double result of each addition.
            v_EquipmentTotal += (CDbl(v_BudgetAmount) * CDbl(v_Rate)) / 100
        Next
        ' Only the first STL Z line is updated: its count and total go on that line, and the total
        ' is repeated on the two lines that follow it, which must exist in the array.
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "STL Z", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 14, 10, "0", v_EquipmentTotalCount, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 25, 12, "0", v_EquipmentTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 1), 18, 12, "0", v_EquipmentTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 1), 44, 12, "0", v_EquipmentTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 2), 5, 12, "0", v_EquipmentTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 2), 18, 12, "0", v_EquipmentTotal, "")
        End If
        ' The first VRSAZ line receives the same total in four 12-character fields.
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "VRSAZ", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 14, 12, "0", v_EquipmentTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 27, 12, "0", v_EquipmentTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 53, 12, "0", v_EquipmentTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 66, 12, "0", v_EquipmentTotal, "")
        End If

        'bank labor totals in VRSAS and STL S:
        LineCriteriaFind(ArrayLines, 0, ArrayLines.Count - 1, "ILDC", "S", 0, 20)
        v_LaborTotalCount = ListBox_Edit_CriteriaMatches.Items.Count
        'labor wage total:
        For v_MatchedItem As Integer = 0 To ListBox_Edit_CriteriaMatches.Items.Count - 1
            v_Rate = GetTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), "<", "ILDB", 12, 15)
            v_BudgetAmount = GetTargetDataSearch(ArrayLines, ListBox_Edit_CriteriaMatches.Items(v_MatchedItem), "<", "ILDB", 49, 14)
            ' Same summation as the equipment pass, over ILDC lines whose first "S" is at column
            ' 20.
            v_LaborTotal += (CDbl(v_BudgetAmount) * CDbl(v_Rate)) / 100
        Next
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "STL S", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            ' The STL S line carries its own rate in columns 6–11, read before any field on that
            ' line is overwritten; an empty or non-numeric field makes the conversion to Integer
            ' raise an exception.
            v_RateData = GetTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 6, 6)
            ' Example: a total of 99000 and a rate of 1500 give 99000 * 0.15 = 14850, plus 0.5
            ' truncated to 14850, and a line total of 113850. Without an STL S line the load stays
            ' 0 and enters the totals below as 0.
            v_EquipmentLoad = Int((v_LaborTotal * (v_RateData / 10000)) + 0.5)
            v_LineTotal = v_LaborTotal + v_EquipmentLoad
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 14, 10, "0", v_LaborTotalCount, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 25, 12, "0", v_LaborTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 1), 18, 12, "0", v_LaborTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 1), 44, 12, "0", v_LaborTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 1), 57, 12, "0", v_EquipmentLoad, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 2), 5, 12, "0", v_LineTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0) + 2), 18, 12, "0", v_LineTotal, "")
        End If
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "VRSAS", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 14, 12, "0", v_LaborTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 27, 12, "0", v_LaborTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 40, 12, "0", v_EquipmentLoad, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 53, 12, "0", v_LineTotal, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 66, 12, "0", v_LineTotal, "")
        End If
        'totals lines:
        v_LineTotalLabor = v_LaborTotal + v_EquipmentTotal
        ' With the numbers above and an equipment total of 1000, the combined total is 100000 and
        ' the loaded total 114850.
        v_LineTotalLaborLoaded = v_LineTotalLabor + v_EquipmentLoad
        ' The count ends as 0, 1 or 2, depending on which of the two totals is positive.
        If v_LaborTotal > 0 Then
            v_RecLineCount = 1
        End If
        If v_EquipmentTotal > 0 Then
            v_RecLineCount += 1
        End If
        ' The trailing space in "TLR " keeps TLRA and TLRB lines from matching here, as "TOT "
        ' does for TOTA below.
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "TLR ", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 5, 10, "0", v_RecLineCount, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 16, 12, "0", v_LineTotalLabor, "")
        End If
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "TLRA", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 5, 12, "0", v_LineTotalLabor, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 31, 12, "0", v_LineTotalLabor, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 44, 12, "0", v_EquipmentLoad, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 57, 12, "0", v_LineTotalLaborLoaded, "")
        End If
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "TLRB", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 5, 12, "0", v_LineTotalLaborLoaded, "")
        End If
        'totals line:
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "TOT ", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 5, 12, "0", v_LineTotalLabor, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 18, 12, "0", v_LineTotalLabor, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 31, 12, "0", v_EquipmentLoad, "")
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 44, 12, "0", v_LineTotalLaborLoaded, "")
        End If
        LineFind(ArrayLines, 0, ArrayLines.Count - 1, "TOTA", 0)
        If ListBox_Edit_CriteriaMatches.Items.Count > 0 Then
            StoreTargetData(ArrayLines(ListBox_Edit_CriteriaMatches.Items(0)), 5, 12, "0", v_LineTotalLaborLoaded, "")
        End If

        'reconstruct screen here:
        v_Changed = vbCrLf
        ' Rebuilds the output one line at a time, counting lines that differ from their original
        ' and joining lines with CRLF except after the last.
        Label_Edit_ChangesCount.Text = 0
        RichTextBox_Edit_Output.Text = ""
        For ArrayIdx As Integer = 0 To ArrayLines.Count - 1
            If ArrayLines(ArrayIdx) <> ArrayLinesOriginal(ArrayIdx) Then
                Label_Edit_ChangesCount.Text = CDbl(Label_Edit_ChangesCount.Text) + 1
            End If
            If ArrayIdx >= ArrayLines.Count - 1 Then
                v_Changed = ""
            End If
            RichTextBox_Edit_Output.Text = RichTextBox_Edit_Output.Text & ArrayLines(ArrayIdx) & v_Changed
        Next
        Dim v_charToCheck As Char
        Dim v_charFromOutput As Char
        v_charToCheck = ""
        v_charFromOutput = ""
        ' Compares the two boxes character by character at the same index, starting at index 1,
        ' and paints differing characters red in both; when a stored field changes a line's
        ' length, later characters are compared against shifted text and can be marked even though
        ' unchanged.
        For ResultIdx As Integer = 1 To RichTextBox_Edit_Output.TextLength - 1
            ' SelectedText of a one-character selection is converted to a Char for the comparison.
            RichTextBox_Edit_Source.Select(ResultIdx, 1)
            v_charToCheck = RichTextBox_Edit_Source.SelectedText()
            RichTextBox_Edit_Output.Select(ResultIdx, 1)
            v_charFromOutput = RichTextBox_Edit_Output.SelectedText()
            If v_charToCheck <> v_charFromOutput Then
                RichTextBox_Edit_Output.SelectionBackColor = Color.Red
                RichTextBox_Edit_Output.SelectionColor = Color.White

                RichTextBox_Edit_Source.SelectionBackColor = Color.Red
                RichTextBox_Edit_Source.SelectionColor = Color.White
            End If
        Next
    End Sub
#End Region

#Region "Edit file functions"
    ''' <summary>
    ''' Returns the whole file as one string, or an empty string when the resolved path does not
    ''' exist; Edit_RunChecks then has no lines and writes nothing.
    ''' </summary>
    Private Function ReadFile(ByVal v_File As String)
        v_File = ReturnCorrectFileName(v_File)
        Dim v_FileData As String = ""
        If File.Exists(v_File) Then
            Dim mystream As New StreamReader(v_File)
            v_FileData = mystream.ReadToEnd
            mystream.Close()
            mystream.Dispose()
        End If

        Return v_FileData
    End Function
    ''' <summary>
    ''' Searches from v_StartLineNo inclusive, forward for "&gt;" or backward for "&lt;", for the
    ''' first line beginning with v_LineStartPhrase, then returns the v_RLength characters starting
    ''' at 1-based column v_RStartPos. A negative start, any other direction character, no matching
    ''' line or a line ending before the field yields an empty string; v_StartLineNo must be below
    ''' the line count.
    ''' </summary>
    Private Function GetTargetDataSearch(ByRef v_Source As String(), ByVal v_StartLineNo As Integer, ByVal v_Direction As Char, ByVal v_LineStartPhrase As String, ByVal v_RStartPos As Short, ByVal v_RLength As Short)
        Dim v_Line As String = ""
        Dim v_LineLength As Short
        Dim v_ReturnData As String = ""
        Dim v_SearchOn As Boolean = True
        Dim v_LineNo As Integer
        v_LineNo = v_StartLineNo
        If v_StartLineNo >= 0 Then
            If v_Direction = ">" Then
                Do
                    If v_Source(v_LineNo).IndexOf(v_LineStartPhrase) = 0 Then
                        v_Line = v_Source(v_LineNo)
                        v_SearchOn = False
                    Else
                        v_LineNo += 1
                        If v_LineNo > v_Source.Count - 1 Then
                            v_SearchOn = False
                        End If
                    End If
                Loop Until v_SearchOn = False
            End If

            If v_Direction = "<" Then
                Do
                    If v_Source(v_LineNo).IndexOf(v_LineStartPhrase) = 0 Then
                        v_Line = v_Source(v_LineNo)
                        v_SearchOn = False
                    Else
                        v_LineNo -= 1
                        If v_LineNo < 0 Then
                            v_SearchOn = False
                        End If
                    End If
                Loop Until v_SearchOn = False
            End If

            If v_Line <> "" Then
                v_LineLength = Len(v_Line)
                ' Example: start 35 and length 14 need a line of at least 48 characters.
                If v_LineLength >= (v_RStartPos + v_RLength - 1) Then
                    v_ReturnData = Mid(v_Line, v_RStartPos, v_RLength)
                End If
            End If

        End If
        Return v_ReturnData
    End Function
    ''' <summary>
    ''' Uses the same search as GetTargetDataSearch and splices v_Data into the found line of the
    ''' array. When no line matches, the index ends at -1 or at the line count and the range check
    ''' skips the write; an empty v_Data also writes nothing.
    ''' </summary>
    Private Sub StoreTargetDataSearch(ByRef v_Source As String(), ByVal v_StartLineNo As Integer, ByVal v_Direction As Char, ByVal v_LineStartPhrase As String, ByVal v_RStartPos As Short, ByVal v_RLength As Short, ByVal v_PadL As String, ByVal v_Data As String, ByVal v_PadR As String)
        Dim v_SearchOn As Boolean = True
        Dim v_LineNo As Integer
        v_LineNo = v_StartLineNo
        If v_StartLineNo >= 0 Then
            If v_Direction = ">" Then
                Do
                    If v_Source(v_LineNo).IndexOf(v_LineStartPhrase) = 0 Then
                        v_SearchOn = False
                    Else
                        v_LineNo += 1
                        If v_LineNo > v_Source.Count - 1 Then
                            v_SearchOn = False
                        End If
                    End If
                Loop Until v_SearchOn = False
            End If
            If v_Direction = "<" Then
                Do
                    If v_Source(v_LineNo).IndexOf(v_LineStartPhrase) = 0 Then
                        v_SearchOn = False
                    Else
                        v_LineNo -= 1
                        If v_LineNo < 0 Then
                            v_SearchOn = False
                        End If
                    End If
                Loop Until v_SearchOn = False
            End If
            If v_LineNo > -1 And v_LineNo < v_Source.Count Then
                If v_Data <> "" Then
                    Dim v_HoldL As String
                    Dim v_HoldR As String
                    v_HoldL = Strings.Left(v_Source(v_LineNo), v_RStartPos - 1)
                    ' The line must reach the end of the field, or Strings.Right gets a negative
                    ' length and raises an exception; for example start 50 and length 14 need at
                    ' least 63 characters.
                    v_HoldR = Strings.Right(v_Source(v_LineNo), Len(v_Source(v_LineNo)) - v_RStartPos - v_RLength + 1)
                    If v_PadL <> "" Then
                        ' Padding only widens: a value longer than v_RLength is inserted whole and
                        ' pushes the rest of the line to the right.
                        v_Data = v_Data.PadLeft(v_RLength, v_PadL)
                    End If
                    If v_PadR <> "" Then
                        v_Data = v_Data.PadRight(v_RLength, v_PadR)
                    End If
                    v_Source(v_LineNo) = v_HoldL & v_Data & v_HoldR
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Single-line form of the read in GetTargetDataSearch: an empty line or one shorter than
    ''' v_RStartPos + v_RLength - 1 yields an empty string.
    ''' </summary>
    Private Function GetTargetData(ByVal v_Source As String, ByVal v_RStartPos As Short, ByVal v_RLength As Short)
        Dim v_LineLength As Short
        Dim v_ReturnData As String = ""
        If v_Source <> "" Then
            v_LineLength = Len(v_Source)
            If v_LineLength >= (v_RStartPos + v_RLength - 1) Then
                v_ReturnData = Mid(v_Source, v_RStartPos, v_RLength)
            End If
        End If
        Return v_ReturnData
    End Function
    ''' <summary>
    ''' v_Source is ByRef, so passing an array element writes the spliced line back into the array;
    ''' numeric arguments arrive as their string form, so 1000 stored in a 12-character field with
    ''' pad "0" becomes 000000001000.
    ''' </summary>
    Private Sub StoreTargetData(ByRef v_Source As String, ByVal v_RStartPos As Short, ByVal v_RLength As Short, ByVal v_PadL As String, ByVal v_Data As String, ByVal v_PadR As String)
        If v_Data <> "" Then
            Dim v_HoldL As String
            Dim v_HoldR As String
            Dim v_LineLength As Short
            ' Strings.Left returns the whole line when it is shorter than v_RStartPos - 1, so the
            ' data is appended right after a short line without filling the gap.
            v_HoldL = Strings.Left(v_Source, v_RStartPos - 1)
            v_LineLength = Len(v_Source)
            ' The tail after the field is kept whenever the line reaches the field end. Example:
            ' start 5, length 12, line length 18 keeps the two trailing characters, and line
            ' length 16 keeps an empty tail. Only a shorter line gets one space.
            If v_RStartPos + v_RLength - 1 <= v_LineLength Then
                v_HoldR = Strings.Right(v_Source, v_LineLength - v_RStartPos - v_RLength + 1)
            Else
                v_HoldR = " "
            End If
            If v_PadL <> "" Then
                v_Data = v_Data.PadLeft(v_RLength, v_PadL)
            End If
            If v_PadR <> "" Then
                v_Data = v_Data.PadRight(v_RLength, v_PadR)
            End If
            v_Source = v_HoldL & v_Data & v_HoldR
        End If
    End Sub
    ''' <summary>
    ''' Clears the shared match list, then, for each line in the inclusive range that begins with
    ''' v_LineStart, adds v_LineIDX + v_RLinePosOffset if the line at that offset has its first
    ''' v_SearchMatch at the given column.
    ''' </summary>
    Private Sub LineCriteriaFind(ByVal v_Source As String(), ByVal v_RecordStart As Short, ByVal v_RecordEnd As Short, ByVal v_LineStart As String, ByVal v_SearchMatch As String, ByVal v_RLinePosOffset As Short, ByVal v_RStartPos As Short)
        ' Converts the 1-based column to the 0-based index that IndexOf returns, so column 20
        ' becomes 19.
        v_RStartPos -= 1
        Dim v_LineIDX As Short
        ListBox_Edit_CriteriaMatches.Items.Clear()
        ' The Short loop index and parameters limit the range to 32767; a larger Integer argument
        ' overflows when converted.
        For v_LineIDX = v_RecordStart To v_RecordEnd
            If v_Source(v_LineIDX).IndexOf(v_LineStart) = 0 Then
                If v_Source(v_LineIDX + v_RLinePosOffset).IndexOf(v_SearchMatch) = v_RStartPos Then
                    ListBox_Edit_CriteriaMatches.Items.Add(v_LineIDX + v_RLinePosOffset)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same as LineCriteriaFind without the column test: the list box ends up holding, in ascending
    ''' order, each index in the range whose line begins with v_LineStart, shifted by the offset,
    ''' and is empty when nothing matches, which the callers' Count checks rely on.
    ''' </summary>
    Private Sub LineFind(ByVal v_Source As String(), ByVal v_RecordStart As Short, ByVal v_RecordEnd As Short, ByVal v_LineStart As String, ByVal v_RLinePosOffset As Short)
        Dim v_LineIDX As Short
        ListBox_Edit_CriteriaMatches.Items.Clear()
        For v_LineIDX = v_RecordStart To v_RecordEnd
            ' IndexOf = 0 is the starts-with test; the prefix appearing later in a line does not
            ' count.
            If v_Source(v_LineIDX).IndexOf(v_LineStart) = 0 Then
                ListBox_Edit_CriteriaMatches.Items.Add(v_LineIDX + v_RLinePosOffset)
            End If
        Next
    End Sub
#End Region

End Class
