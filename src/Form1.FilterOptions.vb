Imports System
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "ISBN and numeric conversion"
    ''' <summary>
    ''' An ISBN-10 (hyphens and spaces allowed) becomes the ISBN-13 with the 978 prefix and its
    ''' check digit worked out again. Any other text is left as it is and v_converted set False.
    ''' </summary>
    Private Sub Convert_To_ISBN13(ByRef v_text As String, ByRef v_converted As Boolean)
        ' Hyphens and spaces are removed and the text uppercased, so a lowercase x check digit
        ' still passes the pattern below.
        Dim v_isbn As String = UCase(Replace(Replace(v_text, "-", ""), " ", ""))
        If v_isbn Like "#########[0-9X]" Then
            ' The old check digit is dropped, and the 978 prefix plus nine digits gives the twelve
            ' digits the check digit is worked out from.
            v_isbn = "978" & Microsoft.VisualBasic.Left(v_isbn, 9)
            Dim v_sum As Integer = 0
            For v_cnt As Integer = 1 To 12
                ' Weights alternate 1 and 3, starting with 1 at the first digit.
                v_sum = v_sum + CInt(Mid(v_isbn, v_cnt, 1)) * IIf(v_cnt Mod 2 = 0, 3, 1)
            Next
            ' The outer Mod 10 turns 10 into 0. For 0306406152 the twelve digits 978030640615 sum
            ' to 93, so the check digit is 7, giving 9780306406157.
            v_text = v_isbn & ((10 - v_sum Mod 10) Mod 10)
        Else
            ' The flag is only ever cleared here, so the caller must set it True before the call.
            v_converted = False
        End If
    End Sub

    ''' <summary>
    ''' A 978 ISBN-13 becomes the ISBN-10 of its nine digits and the mod-11 check digit (X for 10).
    ''' Any other text is left as it is and v_converted set False.
    ''' </summary>
    Private Sub Convert_To_ISBN10(ByRef v_text As String, ByRef v_converted As Boolean)
        Dim v_isbn As String = Replace(Replace(v_text, "-", ""), " ", "")
        ' Only the 978 prefix followed by exactly ten digits matches, so a 979 number is left
        ' unchanged.
        If v_isbn Like "978##########" Then
            ' These are the nine digits after the prefix, without the ISBN-13 check digit.
            v_isbn = Mid(v_isbn, 4, 9)
            Dim v_sum As Integer = 0
            For v_cnt As Integer = 1 To 9
                ' Weights run from 10 down to 2.
                v_sum = v_sum + CInt(Mid(v_isbn, v_cnt, 1)) * (11 - v_cnt)
            Next
            ' For 030640615 the sum is 130, and 130 Mod 11 is 9, so the check digit is 2, giving
            ' 0306406152. The outer Mod 11 turns 11 into 0.
            Dim v_check As Integer = (11 - v_sum Mod 11) Mod 11
            v_text = v_isbn & IIf(v_check = 10, "X", v_check.ToString)
        Else
            v_converted = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps only the digits 0 to 9.
    ''' </summary>
    Private Sub Remove_Non_Numeric_Chars(ByRef v_text As String, ByRef v_converted As Boolean)
        Dim v_digits As New StringBuilder
        For Each v_char As Char In v_text
            If v_char >= "0"c And v_char <= "9"c Then v_digits.Append(v_char)
        Next
        ' Text with no digits becomes empty. The flag is not touched here.
        v_text = v_digits.ToString
    End Sub
#End Region

#Region "Filter column options"
    ''' <summary>
    ''' Applies the Filter tab's column options to l_C1, the value of the column worked on, in
    ''' place. l_columns_ticked is set False when the line is to be dropped (Remove non matches).
    ''' </summary>
    Private Sub Filter_Options(ByRef l_C1 As String, ByVal l_result_col As String, ByVal l_Filter_Str As String, ByVal l_data_string As String, ByRef l_columns_ticked As Boolean)
        Dim v_left As String = l_C1
        Dim v_right As String = TextBox_Compare_Where_Value.Text
        Dim v_match As Boolean = True
        Dim v_converted As Boolean = True

        ' A non-empty column box makes the comparison use the passed-in column values instead of
        ' the typed value.
        If TextBox_Column1.Text <> "" Then v_left = l_result_col
        If TextBox_Column2.Text <> "" Then v_right = l_Filter_Str

        If CheckBox_Compare_Where.Checked Then
            Select Case ComboBox_Compare_Where.Text
                Case "=", ">", "<", "<>", ">=", "<="
                    Dim v_order As Integer
                    ' Numeric comparison is used only when both sides are numeric, so 10 > 9. The
                    ' ordinal fallback is case-sensitive and puts "10" before "9".
                    If IsNumeric(v_left) And IsNumeric(v_right) Then
                        v_order = CDbl(v_left).CompareTo(CDbl(v_right))
                    Else
                        v_order = String.CompareOrdinal(v_left, v_right)
                    End If
                    ' Each operator matches on the signs it contains. For example, ">=" matches
                    ' order 0 or above, and "<>" matches any nonzero order.
                    v_match = (v_order = 0 And ComboBox_Compare_Where.Text.Contains("=")) Or (v_order > 0 And ComboBox_Compare_Where.Text.Contains(">")) Or (v_order < 0 And ComboBox_Compare_Where.Text.Contains("<"))
                Case "Begins"
                    v_match = v_left.StartsWith(v_right)
                Case "Contains", "Replace"
                    v_match = v_left.Contains(v_right)
            End Select
            ' Without Remove non matches, a non-match keeps the line but skips Change to. The
            ' later steps still run.
            If v_match = False And CheckBox_Remove_Non_Matches.Checked Then
                l_columns_ticked = False
                Exit Sub
            End If
        End If

        ' With Compare where unticked, v_match stays True, so Change to replaces every value.
        If v_match And CheckBox_Change_To.Checked Then
            If CheckBox_Compare_Where.Checked And ComboBox_Compare_Where.Text = "Replace" Then
                ' String.Replace throws on an empty old value, hence the guard.
                If v_right <> "" Then l_C1 = l_C1.Replace(v_right, TextBox_Change_To.Text)
            Else
                l_C1 = TextBox_Change_To.Text
            End If
        End If

        If CheckBox_Remove_Non_Numeric_Chars.Checked Then Remove_Non_Numeric_Chars(l_C1, v_converted)
        If CheckBox_Convert_To_ISBN10.Checked Then Convert_To_ISBN10(l_C1, v_converted)
        If CheckBox_Convert_To_ISBN13.Checked Then
            Convert_To_ISBN13(l_C1, v_converted)
            ' Inserting at 12 first keeps that index from shifting. 9780306406157 becomes
            ' 978-030640615-7.
            If v_converted And CheckBox_Hyphenate.Checked Then l_C1 = l_C1.Insert(12, "-").Insert(3, "-")
        End If

        Dim v_length As Integer = NumericUpDown_Trim.Value
        ' For ABCDEFG with length 3: Left gives DEFG, Right gives ABCD, Keep L gives ABC and Keep
        ' R gives EFG.
        If CheckBox_Trim.Checked And Len(l_C1) > v_length Then
            Select Case ComboBox_Trim.Text
                Case "Left" : l_C1 = Microsoft.VisualBasic.Right(l_C1, Len(l_C1) - v_length)
                Case "Right" : l_C1 = Microsoft.VisualBasic.Left(l_C1, Len(l_C1) - v_length)
                Case "Keep L" : l_C1 = Microsoft.VisualBasic.Left(l_C1, v_length)
                Case "Keep R" : l_C1 = Microsoft.VisualBasic.Right(l_C1, v_length)
            End Select
        End If
        If CheckBox_Filter_Pad.Checked Then
            Dim v_pad_char As Char = " "c
            If TextBox_Pad_Char.Text <> "" Then v_pad_char = TextBox_Pad_Char.Text.Chars(0)
            ' Padding uses the same length and the Trim direction. It does nothing for Keep L and
            ' Keep R, or when the value is already long enough.
            If ComboBox_Trim.Text = "Left" Then l_C1 = l_C1.PadLeft(v_length, v_pad_char)
            If ComboBox_Trim.Text = "Right" Then l_C1 = l_C1.PadRight(v_length, v_pad_char)
        End If

        If CheckBox_Append_Left.Checked Then l_C1 = TextBox_Append_Left.Text & l_C1
        If CheckBox_Append_Right.Checked Then l_C1 = l_C1 & TextBox_Append_Right.Text

        If CheckBox_CountData.Checked Then File.AppendAllText("C:\FileFilter\" & gv_folder & "\ListToCount.txt", l_C1 & vbCrLf)
        ' The running total is kept as the label's text, so that text must stay numeric.
        If IsNumeric(l_C1) Then Label_FilterColTotalValue.Text = CDbl(Label_FilterColTotalValue.Text) + CDbl(l_C1)
    End Sub

    ''' <summary>
    ''' Shows a file's lines in ListBox_Results on the File tab.
    ''' </summary>
    Private Sub Show_File_Contents(ByVal v_FileName As String)
        v_FileName = ReturnCorrectFileName(v_FileName)
        ListBox_Results.Items.Clear()
        ' A missing file leaves the list empty.
        If File.Exists(v_FileName) Then ListBox_Results.Items.AddRange(File.ReadAllLines(v_FileName))
        TabControl1.SelectedIndex = 0
    End Sub
#End Region

End Class
