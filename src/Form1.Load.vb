' Runs the main form's startup and shutdown and wires file drag-and-drop onto its path boxes. At
' load it reads the licence key and works out the expiry date, then handles an expired licence. It
' creates the working folders under C:\FileFilter and a fresh numbered session folder under
' Searches, and trims the tabs to suit the build. When a macro name is passed on the command line,
' it plays that macro hidden and exits. FFExit is the single shutdown path: it saves settings,
' prunes stale search folders, removes this session's folder and ends the process.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must run before LicenceExpiredCheck, which compares against gv_Expiry_Date and reads
    ''' gv_ProVersion as set here. PCIdentityCode and LoadLicenceKey are called before Decode, which
    ''' returns the decoded key text. Only a six-character result counts as a Pro licence; any other
    ''' length, including empty, leaves gv_ProVersion and gv_Expiry_Date as they were.
    ''' </summary>
    Private Sub LicenceCheck()

        ' ----------------------------------------------------------
        ' Check date for the Pro version licence validity
        ' Call the PC and Software Identity check
        ' ----------------------------------------------------------

        Dim str As String = ""
        PCIdentityCode()
        LoadLicenceKey()

        str = Decode()
        If Len(str) = 6 Then
            ' Calculate the Expiry Date from the Licence Key
            Dim arrStr(3) As String
            ' The six characters are read as three two-digit groups and placed into a date literal
            ' at the last second of that day. For example, a decoded "AABBCC" becomes "#AA/BB/20CC
            ' 11:59:59 PM#", so the year is always 20xx.
            Dim lv_Date_String As String
            arrStr(1) = Microsoft.VisualBasic.Left(str, 2)
            arrStr(2) = Mid(str, 3, 2)
            arrStr(3) = Microsoft.VisualBasic.Right(str, 2)
            lv_Date_String = "#" & arrStr(1) & "/" & arrStr(2) & "/" & "20" & arrStr(3) & " 11:59:59 PM#"

            gv_Expiry_Date = lv_Date_String
            gv_ProVersion = True
        End If

        ' ----------------------------------------------------------
        ' If it is the customer version, check validity of the licence
        ' ----------------------------------------------------------

        If gv_CustomerVersion = True Then

            If gv_ProVersion = False Then
                ' A trial customer build shows the splash form and makes the main form fully
                ' transparent rather than hiding it.
                Form_SplashScreen.Visible = True            ' Bring up the "Trial Version" splash screen
                Me.Opacity = 0
            End If

            ' This flag is cleared here but set again in Form1_Load from the command-line
            ' arguments, which runs after this method. Reversing that order would disable
            ' unattended macro play for customer builds.
            gv_Automated_Macro_Play = False
            If gv_ProVersion = True Then
                gv_Info_Version2 = "Licence expiry: " & gv_Expiry_Date
                Label_Info_Version3.Text = gv_Info_Version2
            Else
                gv_Info_Version2 = "This version will expire on: " & gv_Expiry_Date
                Label_Info_Version3.Text = "Please purchase a licence at www.filefilter-licences.example"
            End If

        End If
        ' Both labels are refreshed for every build, so a developer build shows whatever
        ' gv_Info_Version and gv_Info_Version2 already hold.
        Label_Info_Version.Text = gv_Info_Version
        Label_Info_Version2.Text = gv_Info_Version2

        If gv_ProVersion = True Then
            ' Key entry is locked only while more than 14 days remain. With 30 days left the code
            ' boxes and buttons are disabled; with 10 days left they stay usable so a renewal key
            ' can be entered.
            If Date.Now < gv_Expiry_Date.AddDays(-14) Then
                ' We have a licence that expires more than 14 days from now.
                ' Make sure the user cannot update the licence
                TextBox_CodePt1.Enabled = False
                TextBox_CodePt2.Enabled = False
                TextBox_CodePt3.Enabled = False
                TextBox_CodePt4.Enabled = False
                TextBox_CodePt5.Enabled = False
                Button_Settings_Authorise.Visible = False       ' Prevent authorisation for a new licence
                Button_Settings_Clear.Visible = False           ' ... or from clearing the old one!
            End If
        End If

    End Sub

    ''' <summary>
    ''' Called only for customer builds, after LicenceCheck. An expired trial shows a message, tries
    ''' to open the website and ends the process at once. An expired Pro licence is demoted to trial
    ''' by clearing gv_ProVersion, so Form1_Load then applies the trial limits and the nag.
    ''' </summary>
    Private Sub LicenceExpiredCheck()

        If Date.Now > gv_Expiry_Date Then   'Program has no valid licence

            If gv_ProVersion = False Then
                MessageBox.Show("This version of CyreRia expired on " & gv_Expiry_Date & " and must be updated to the current version" & vbCrLf & vbCrLf & "Please click OK to go to www.filefilter-licences.example and then click on the download link", "Please update CyreRia", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Try
                    ' A failure to open the website is only logged, so the exit below still
                    ' happens.
                    GoToWebSite()
                Catch ex As Exception
                    ErrorLog("Form1_Load Version out of date", ex.Message)
                End Try

                ' Environment.Exit ends the process without FFExit, so no settings are saved and
                ' no session folder exists yet at this point.
                Environment.Exit(0)
            Else
                ' The program keeps running for a lapsed Pro licence; only the Pro flag is
                ' dropped.
                gv_ProVersion = False
                ' Give the user a chance to buy a new licence
                Dim I As DialogResult = MessageBox.Show("Your licence expired on " & gv_Expiry_Date & vbCrLf & "Please purchase a new licence from www.filefilter-licences.example" & vbCrLf & "Would you like to go to the website now?", "Your CyreRia Pro licence has expired", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If I = DialogResult.Yes Then
                    Try
                        GoToWebSite()
                    Catch ex As Exception
                        ErrorLog("Form1_Load Pro Version out of date", ex.Message)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters here. The licence must be checked before the trial limits are
    ''' applied, the folders must exist before the session folder is picked, and tabs are removed
    ''' before settings load. The session folder must be set in gv_folder before any macro runs.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Element 0 is the program itself, so a count above one means a macro name was passed as
        ' the first real argument.
        Dim args() As String = System.Environment.GetCommandLineArgs()
        Dim rng As Random
        Dim folder_value As Integer
        Dim seed As Integer

        ' A developer build overrides the window title name; customer builds keep the
        ' gv_ProgramName set elsewhere.
        If gv_CustomerVersion = False Then
            gv_ProgramName = "FileFilter"   ' Developer's version
        End If
        Me.Text = gv_ProgramName

        LicenceCheck()          ' Check the licence is still current. If not, may need to warn the User

        folder_value = 0

        ' ----------------------------------------------------------
        ' Seed the random number for the folder creation
        ' ----------------------------------------------------------

        Randomize()
        ' Rnd(1) is in [0,1), so the seed starts somewhere from 1 to 100000.
        seed = Int(Rnd(1) * 100000) + 1

        If args.Count > 1 Then
            gv_Automated_Macro_Play = True
        End If

        If gv_CustomerVersion = True Then

            LicenceExpiredCheck()

            If gv_ProVersion = False Then
                ' Trial version only. Make sure these options are unselected
                NumericUpDown_Split_A_File_File_Stop_At.Enabled = False
                ' Trial builds have these split options locked at 20 and 100.
                NumericUpDown_Split_A_File_File_Stop_At.Value = 20

                NumericUpDown_Split_A_File_File_Lines.Enabled = False
                NumericUpDown_Split_A_File_File_Lines.Value = 100

                Nag()
            End If
        End If

        ' Each level is checked and created in turn, so a first run on a clean machine builds the
        ' whole tree before it is used below and in FFExit.
        If Not IO.Directory.Exists("C:\FileFilter") Then
            IO.Directory.CreateDirectory("C:\FileFilter")
        End If
        If Not IO.Directory.Exists("C:\FileFilter\Data") Then
            IO.Directory.CreateDirectory("C:\FileFilter\Data")
        End If
        If Not IO.Directory.Exists("C:\FileFilter\Macros") Then
            IO.Directory.CreateDirectory("C:\FileFilter\Macros")
        End If
        If Not IO.Directory.Exists("C:\FileFilter\Logs") Then
            IO.Directory.CreateDirectory("C:\FileFilter\Logs")
        End If

        ' Let's try and create a unique random number
        If gv_Automated_Macro_Play = True Then
            Dim arg As String
            Dim i As Integer
            arg = args(1)
            ' add the ascii value of each character of the name of the macro to the seed for the random number value
            For i = 1 To Len(arg)
                ' Each character's code is added to the seed, so runs started at the same moment
                ' for different macros are less likely to draw the same folder number. For
                ' example, a macro named "AB" adds 65 + 66 = 131.
                seed = seed + Asc(Mid(arg, i, 1))
            Next i
        End If

        rng = New Random(seed)

        Do
            ' Random.Next excludes its upper bound, so values run from 1 to 2099999998. The loop
            ' only ends on a number whose Searches folder does not already exist.
            folder_value = rng.Next(1, 2099999999)
            DoEvents()     ' Cycle to keep processor light
        Loop Until Not IO.Directory.Exists("C:\FileFilter\Searches\" & folder_value.ToString)

        ' Pages are removed from the highest index down. Each removal shifts the later pages left,
        ' so removing 8 before 7 (and 5 down to 0 below) keeps each index pointing at the intended
        ' page.
        If Not gv_CustomerVersion Then
            ' Developer's version
            TabControl1.Controls.Remove(TabControl1.TabPages(8))    ' Licence Key page
            TabControl1.Controls.Remove(TabControl1.TabPages(7))    ' Register FileFilter page - No longer used!
        Else
            ' Customer's version
            TabControl1.Controls.Remove(TabControl1.TabPages(6))    ' All Scripts and SVN pages not used within Customer version

            ' --------------------------------------
            ' Check the date the program was last used
            ' --------------------------------------

            Settings_Load_Email_Settings()
            ' An empty last-used value is treated as now, so a first run never trips the check
            ' below.
            If gv_DateLastUsed = "" Then
                gv_DateLastUsed = Date.Now
            End If
            ' If the clock reads earlier than the recorded last-used date, tabs 0 to 5 are all
            ' removed.
            If Date.Now < CDate(gv_DateLastUsed) Then

                TabControl1.Controls.Remove(TabControl1.TabPages(5))    ' About page
                TabControl1.Controls.Remove(TabControl1.TabPages(4))    ' Help page
                TabControl1.Controls.Remove(TabControl1.TabPages(3))    ' Manual page
                TabControl1.Controls.Remove(TabControl1.TabPages(2))    ' Visit Our Website page
                TabControl1.Controls.Remove(TabControl1.TabPages(1))    ' Settings page
                TabControl1.Controls.Remove(TabControl1.TabPages(0))    ' Macros page
            End If

        End If

        ' Unattended runs never load the saved combo-box settings, and an interactive run without
        ' the data file starts from the designer defaults.
        If gv_Automated_Macro_Play = False And IO.File.Exists("C:\FileFilter\Data\Combobox.dat") Then
            Load_Settings()
        End If

        gv_folder = "Searches\" & folder_value.ToString     ' No blank spaces!
        ' The session folder is created only here, after the loop has confirmed its number is
        ' unused.
        IO.Directory.CreateDirectory("C:\FileFilter\" & gv_folder)

        If gv_Startup = True Then
            ' On a startup run, recording begins straight away and the flag is cleared so this
            ' happens once per process.
            Macro_Record_Click()     ' "MR" - So we can save settings, by recording them in the Macro
            gv_Startup = False
        End If

        If gv_Automated_Macro_Play = True Then
            ComboBox_Macro.Text = args(1)
            ' Macros whose name begins with "(User)" are loaded into the combo but not run, and
            ' the form stays visible. Any other name runs hidden and then shuts down through
            ' FFExit.
            If Microsoft.VisualBasic.Left(ComboBox_Macro.Text, 6) <> "(User)" Then
                Me.Hide()
                ShowInTaskbar = False
                Macro_Start_Click()
                FFExit()
                Application.Exit()
            End If
        End If

        If gv_Automated_Macro_Play = False Then
            ComboBox_List_To_Find.Select()
            ' KeyPreview lets Form1_KeyDown see function keys before the focused control, and it
            ' is set only for interactive runs.
            Me.KeyPreview = True
        End If

    End Sub

    Private Sub Nag()

        MessageBox.Show("This trial version of CyreRia expires on " & gv_Expiry_Date & vbCrLf & "Various features within this software have been limited or disabled" & vbCrLf & vbCrLf & "To activate all the many features and options, please click on the Settings Tab and then click on the 'Buy Licence' button", "CyreRia Trial version", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    ''' <summary>
    ''' F1 to F5 select tabs 0 to 4 by position in the current tab list. After Form1_Load has
    ''' removed pages, these keys land on whichever pages now sit at those positions. Any other key
    ''' is ignored.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim keycode As Integer = e.KeyCode
        Select Case keycode

            Case Keys.F1
                TabControl1.SelectedIndex = 0
                Exit Sub
            Case Keys.F2
                TabControl1.SelectedIndex = 1
                Exit Sub
            Case Keys.F3
                TabControl1.SelectedIndex = 2
                Exit Sub
            Case Keys.F4
                TabControl1.SelectedIndex = 3
                Exit Sub
            Case Keys.F5
                TabControl1.SelectedIndex = 4
                Exit Sub

        End Select


    End Sub

    ''' <summary>
    ''' Closing the form goes through FFExit, so both normal closing and the automated path share
    ''' one cleanup.
    ''' </summary>
    Private Sub Form1_Exit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed

        FFExit()

    End Sub

    Private Sub FFExit()

        ' Settings are written only in interactive runs, and only after gv_LoadSuccessful is set
        ' or when there is no settings file yet (a first run), so an unattended run never changes
        ' the saved settings and a load that failed part way never overwrites them.
        If gv_Automated_Macro_Play = False And (gv_LoadSuccessful Or Not IO.File.Exists("C:\FileFilter\Data\Combobox.dat")) Then
            Save_Settings()
        End If

        ' The last-used date is saved on every exit, including unattended runs, so the clock check
        ' in Form1_Load always has a recent value.
        SaveLastUsed()

        DoEvents()
        GC.Collect()                                ' Release all memory resources just in case, and close all file handles
        If gv_Automated_Macro_Play = True Then
            ' Unattended runs pause two seconds before deleting folders.
            System.Threading.Thread.Sleep(2000)
        End If

        ' Stale folders are pruned before this session's folder is removed.
        DeleteOldFolders()

        ' cleanup the searches folder
        If IO.Directory.Exists("C:\FileFilter\" & gv_folder) Then
            Try
                ' The session folder is deleted recursively. A failure is logged with the macro
                ' name so the exit still happens, and the 48-hour pruning in a later run can
                ' remove it.
                IO.Directory.Delete(("C:\FileFilter\" & gv_folder), True)
            Catch ex As Exception
                ErrorLog("Form1_Exit: " & gv_folder & " " & ComboBox_Macro.Text, ex.Message)
            End Try
        End If

        DoEvents()
        ' Environment.Exit ends the process here. Nothing placed after a call to FFExit in a
        ' caller runs.
        Environment.Exit(0)

    End Sub

    ''' <summary>
    ''' Every subfolder of Searches not accessed for more than 48 hours is removed recursively. For
    ''' example, a folder last touched 50 hours ago is deleted and one touched 47 hours ago is kept.
    ''' A folder that cannot be deleted is logged and skipped, so one locked folder does not stop
    ''' the rest.
    ''' </summary>
    Private Sub DeleteOldFolders()

        Dim di As New IO.DirectoryInfo("C:\FileFilter\Searches")
        Dim arySubfolders As IO.DirectoryInfo() = di.GetDirectories()
        Dim subfolder As IO.DirectoryInfo

        For Each subfolder In arySubfolders
            ' LastAccessTime is used rather than creation time, so a folder still being read
            ' stays.
            Dim a As TimeSpan = DateTime.Now - subfolder.LastAccessTime

            If a.TotalHours > 48 Then
                ' Folder not accessed for >48 hours, delete the folder
                Try
                    IO.Directory.Delete(subfolder.FullName, True)

                Catch ex As Exception
                    ErrorLog("DeleteOldFolders: " & subfolder.FullName & " " & ComboBox_Macro.Text, ex.Message)
                    Continue For
                End Try

            End If

        Next

        arySubfolders = Nothing

    End Sub

    ''' <summary>
    ''' Each DragEnter handler accepts only file drops and shows the no-drop cursor for anything
    ''' else, such as dragged text. The matching DragDrop handler can then assume a string array of
    ''' paths.
    ''' </summary>
    Private Sub ComboBox_FTP_File_List_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_FTP_File_List.DragEnter
        ' Allows us to drag anywhere over the control
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub ComboBox_FTP_File_List_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_FTP_File_List.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' Only the first dropped path is used; any further files in the same drop are ignored.
            ComboBox_FTP_File_List.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_FTP_File_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_FTP_File.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_FTP_File_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_FTP_File.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_FTP_File.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_FTP_Output_to_file_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_FTP_Output_to_file.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All  ' (can be the combinations of copy, link, move!!)
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_FTP_Output_to_file_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_FTP_Output_to_file.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_FTP_Output_to_file.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_File_To_Search_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_File_To_Search.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Combobox_File_To_Search_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_File_To_Search.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_File_To_Search.Text = data(0)
        End If
    End Sub

    Private Sub Combobox_Destination_File_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Destination_File.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Combobox_Destination_File_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Destination_File.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_Destination_File.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_Source_File_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Source_File.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_Source_File_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Source_File.DragDrop

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_Source_File.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_Required_Associated_File_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Required_Associated_File.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_Required_Associated_File_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Required_Associated_File.DragDrop

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_Required_Associated_File.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_List_To_Find_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_List_To_Find.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_List_To_Find_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_List_To_Find.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_List_To_Find.Text = data(0)

            ' Dropping a file here also clears the search-for-phrase option.
            CheckBox_Search_For_Phrase.Checked = False
        End If
    End Sub

    Private Sub ComboBox_Email_To_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Email_To.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_Email_To_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Email_To.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_Email_To.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_Email_CC_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Email_CC.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_Email_CC_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Email_CC.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_Email_CC.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_Email_BCC_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Email_BCC.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_Email_BCC_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Email_BCC.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_Email_BCC.Text = data(0)
        End If
    End Sub

    Private Sub TextBox_Split_A_File_Name_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_Split_A_File_Name.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TextBox_Split_A_File_Name_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_Split_A_File_Name.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

            ' Unlike the other drop targets, this one splits the dropped path with
            ' ReturnPathDetails and fills two boxes.
            Dim v_path_elements() As String = ReturnPathDetails(data(0))

            ' v_path_elements() Array format
            '   Element 0   Path
            '   Element 1   File name does not exist
            '   Element 2   File name
            '   Element 3   Extension

            TextBox_Split_A_File_Name.Text = v_path_elements(2)
            ' Elements 0 and 1 are joined to form the directory text, while element 2 alone goes
            ' into the file-name box.
            TextBox_Directory_Name.Text = v_path_elements(0) & v_path_elements(1)


        End If
    End Sub

    Private Sub ComboBox_Copy_FTP_File_To_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Copy_FTP_File_To.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All  ' (can be the combinations of copy, link, move!!)
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_Copy_FTP_File_To_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Copy_FTP_File_To.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_Copy_FTP_File_To.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_FTP_Required_Associated_File_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_FTP_Required_Associated_File.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All  ' (can be the combinations of copy, link, move!!)
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_FTP_Required_Associated_File_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_FTP_Required_Associated_File.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_FTP_Required_Associated_File.Text = data(0)
        End If
    End Sub

    Private Sub ComboBox_Edit_FileToSearch_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Edit_FileToSearch.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All  ' (can be the combinations of copy, link, move!!)
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox_Edit_FileToSearch_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Edit_FileToSearch.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ComboBox_Edit_FileToSearch.Text = data(0)
        End If
    End Sub

    Private Sub Button_Search_In_Results_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Search_In_Results.Click

        ' While recording, the step is written to the macro before it runs, so playback repeats
        ' the same action through Search_In_Results_Click.
        If gv_macro_record = True Then
            Macro_Output_Button("Search_In_Results_Click")
        End If

        Search_In_Results_Click()

    End Sub

    ''' <summary>
    ''' Output_To_File is called with False here, and the search is then pointed at
    ''' SearchResults.txt. The path is kept exactly as written, with %FF% in it. Directory search
    ''' and the carat option are switched off, and the button is hidden until something shows it
    ''' again.
    ''' </summary>
    Private Sub Search_In_Results_Click()
        Dim logical_destinationfile_used As Boolean = False
        Dim test As String = "C:\FileFilter\%FF%\SearchResults.txt"

        CheckBox_Search_Directory.Checked = False
        Output_To_File(logical_destinationfile_used)    ' used

        ComboBox_File_To_Search.Text = test
        Button_Search_In_Results.Visible = False
        CheckBox_Use_Carat.Checked = False

    End Sub

    Private Sub Button_Copy_To_An_Output_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Copy_To_An_Output_File.Click

        Copy_To_An_Output_File_Click()

    End Sub

    Private Sub Copy_To_An_Output_File_Click()
        Dim logical_destinationfile_used As Boolean = False

        ' If no macro is playing, or a macro is being edited..........
        If gv_macro_play = False Or gv_macro_edit = True Then
            logical_destinationfile_used = True
        End If

        Output_To_File(logical_destinationfile_used)    ' used

    End Sub

    ''' <summary>
    ''' Shows a save dialog preset with the given name and filter, and returns the chosen path. The
    ''' dialog result is not checked, so on Cancel the FileName set beforehand is returned, and the
    ''' caller gets v_filename back unchanged.
    ''' </summary>
    Private Function Save_File(ByRef v_filename As String, ByRef v_Filter As String)

        ' --------------------------------------------------
        ' Save any information to file, default filename used
        ' --------------------------------------------------

        Dim file As New SaveFileDialog

        file.Filter = v_Filter
        file.Title = "New file to create"
        file.FileName = v_filename

        file.ShowDialog()

        Return file.FileName

    End Function

End Class
