''' <summary>
''' The scratch pad: result lines that Form1 adds, the clipboard text when it opens, an output box
''' and eight titled notes, which Form1's Save_Settings and Load_Settings keep in C:\FileFilter\Data.
''' </summary>
Public Class Form_ScratchPad
    Inherits System.Windows.Forms.Form

    Friend WithEvents RichTextBox_ScratchPad As New RichTextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents TextBox_CurrentClipboard As New TextBox With {.Dock = DockStyle.Top, .ReadOnly = True}
    Friend WithEvents Label_ScratchPadSize As New Label With {.Text = "Normal", .Visible = False}
    Friend WithEvents RichTextBox_ScratchPadOutput As New RichTextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents RichTextBox_Note1, RichTextBox_Note2, RichTextBox_Note3, RichTextBox_Note4, RichTextBox_Note5, RichTextBox_Note6, RichTextBox_Note7, RichTextBox_Note8 As RichTextBox
    Friend WithEvents TextBox_TitleNote1, TextBox_TitleNote2, TextBox_TitleNote3, TextBox_TitleNote4, TextBox_TitleNote5, TextBox_TitleNote6, TextBox_TitleNote7, TextBox_TitleNote8 As TextBox

    Public Sub New()
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        Dim pad As New TabPage("Scratch pad")
        ' The fill box is added before the top-docked box because WinForms lays out docking from
        ' the last-added control back, so the clipboard strip takes its space first and the pad
        ' fills the rest.
        pad.Controls.Add(RichTextBox_ScratchPad)
        pad.Controls.Add(TextBox_CurrentClipboard)
        pad.Controls.Add(Label_ScratchPadSize)
        tabs.TabPages.Add(pad)
        Dim output As New TabPage("Output")
        output.Controls.Add(RichTextBox_ScratchPadOutput)
        tabs.TabPages.Add(output)
        ' Both arrays hold eight slots, indexes 0 to 7, one per note page.
        Dim notes(7) As RichTextBox
        Dim titles(7) As TextBox
        For i As Integer = 0 To 7
            notes(i) = New RichTextBox With {.Dock = DockStyle.Fill}
            titles(i) = New TextBox With {.Dock = DockStyle.Top}
            ' Page captions count from 1, so index 0 becomes "Note 1" and index 7 "Note 8".
            Dim page As New TabPage("Note " & (i + 1))
            page.Controls.Add(notes(i))
            page.Controls.Add(titles(i))
            tabs.TabPages.Add(page)
        Next
        ' The note and title fields are declared without New and stay Nothing until these
        ' assignments copy the array entries in.
        RichTextBox_Note1 = notes(0) : RichTextBox_Note2 = notes(1) : RichTextBox_Note3 = notes(2) : RichTextBox_Note4 = notes(3)
        RichTextBox_Note5 = notes(4) : RichTextBox_Note6 = notes(5) : RichTextBox_Note7 = notes(6) : RichTextBox_Note8 = notes(7)
        TextBox_TitleNote1 = titles(0) : TextBox_TitleNote2 = titles(1) : TextBox_TitleNote3 = titles(2) : TextBox_TitleNote4 = titles(3)
        TextBox_TitleNote5 = titles(4) : TextBox_TitleNote6 = titles(5) : TextBox_TitleNote7 = titles(6) : TextBox_TitleNote8 = titles(7)
        Controls.Add(tabs)
        Text = "Scratch Pad"
        ClientSize = New Size(600, 400)
    End Sub

    ' Form1 opens the pad maximised when this label says so.
    Private Sub Form_ScratchPad_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' WindowState.ToString gives "Normal", "Maximized" or "Minimized", replacing the label's
        ' initial "Normal".
        Label_ScratchPadSize.Text = WindowState.ToString
    End Sub

    ' Closing only hides the pad, so its notes stay for Save_Settings at exit.
    Private Sub Form_ScratchPad_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is cancelled; closes for other reasons, such as application exit or
        ' system shutdown, go through so they are not blocked.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
