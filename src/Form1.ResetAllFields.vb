' Handlers on the main form cover four actions. A reset runs the FFReset.ffm macro and keeps the
' macro play, edit and record mode globals as they were. A menu item shows the scratch pad window
' with its stored size and the current clipboard text. Two buttons show and hide the save-options
' panel. A delete button removes an entry from the additional file name list.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Start Macro "
    Private Sub ResetAllFields_Click()
        Dim macro_play_current_state As String 'Save globals then restore them
        Dim macro_edit_current_state As String
        Dim macro_record_current_state As String
        macro_play_current_state = gv_macro_play
        macro_edit_current_state = gv_macro_edit
        macro_record_current_state = gv_macro_record
        ' The user's macro choice in ComboBox_Macro is overwritten here and is not put back
        ' afterwards.
        ComboBox_Macro.Text = "FFReset.ffm"
        Macro_Start_Click()
        gv_macro_play = macro_play_current_state
        gv_macro_edit = macro_edit_current_state
        gv_macro_record = macro_record_current_state
    End Sub
#End Region
#Region " ScratchPad "
    Private Sub ScratchPadToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ScratchPadToolStripMenuItem.Click
        Form_ScratchPad.Visible = True
        ' Only the exact label text "Maximized" maximizes the window; any other text, including
        ' empty, gives a normal window.
        If Form_ScratchPad.Label_ScratchPadSize.Text = "Maximized" Then
            Form_ScratchPad.WindowState = FormWindowState.Maximized
        Else
            Form_ScratchPad.WindowState = FormWindowState.Normal
        End If
        ' If the clipboard holds no text, or nothing at all (Mono then has no data object), the box shows empty.
        Form_ScratchPad.TextBox_CurrentClipboard.Text = Clipboard.GetDataObject?.GetData(DataFormats.Text)
        Form_ScratchPad.BringToFront()
        Form_ScratchPad.Refresh()
        ' The caret moves to the start of the scratch pad only when no automated macro is playing.
        If gv_Automated_Macro_Play = False Then
            Form_ScratchPad.RichTextBox_ScratchPad.Select()
            Form_ScratchPad.RichTextBox_ScratchPad.SelectionStart = 0
            Form_ScratchPad.RichTextBox_ScratchPad.SelectionLength = 0
        End If
    End Sub
#End Region
#Region " Display_Save_Options Functions "
    Private Sub Button_Display_Save_Options_Hide_Click(sender As System.Object, e As System.EventArgs) Handles Button_Display_Save_Options_Hide.Click
        Panel_Display_Save_Options.Visible = False
    End Sub

    Private Sub Button_Display_Save_Options_Show_Click(sender As System.Object, e As System.EventArgs) Handles Button_Display_Save_Options_Show.Click
        Panel_Display_Save_Options.Visible = True
    End Sub

    Private Sub Button_Delete_Additional_File_Name_Click(sender As System.Object, e As System.EventArgs) Handles Button_Delete_Additional_File_Name.Click
        DeleteDropDownItem(ComboBox_Additional_File_Name)
    End Sub
#End Region
End Class
