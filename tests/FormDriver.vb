Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Creates Form1 as the program does (the default instance that My.Application makes its main
''' form), sets up what Form1_Load does after its licence check, and raises the controls' events.
''' Every test runs in a working folder of the run's own, where the program's C:\FileFilter names
''' are literal folder names on this host.
''' </summary>
Public Module FormDriver
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Public ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), "filefilter-tests-" & Process.GetCurrentProcess().Id)
    Public ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs"))
    Private Folder_Number As Integer = 0

    Sub New()
        Directory.CreateDirectory(WorkFolder)
        Environment.CurrentDirectory = WorkFolder
        Environment.SetEnvironmentVariable("PATH", Stubs & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>A new Form1 through My.Forms, set up as Form1_Load sets it up once the licence check has passed.</summary>
    Public Function NewForm(Optional ByVal prepare As Boolean = True) As Form1
        WindowsApplication1.My.MyProject.Forms.Form1 = Nothing
        Dim f As Form1 = WindowsApplication1.My.MyProject.Forms.Form1
        If prepare Then
            Folder_Number += 1
            SetField(f, "gv_folder", "Searches\" & Process.GetCurrentProcess().Id & "_" & Folder_Number)
            ' Under MONO_IOMAP=all the file streams take C:\FileFilter\... as nested folders while
            ' CreateDirectory takes it as one name, so there both are made.
            For Each d In {"", "\Data", "\Macros", "\Logs", "\Macros\", "\Searches", "\" & GetField(f, "gv_folder")}
                Directory.CreateDirectory("C:\FileFilter" & d)
                If Environment.GetEnvironmentVariable("MONO_IOMAP") IsNot Nothing Then Directory.CreateDirectory(Path.Combine(WorkFolder, "C:", "FileFilter" & d.Replace("\", "/")))
            Next
            If File.Exists("C:\FileFilter\Data\Combobox.dat") Then Run(f, "Load_Settings")
            Run(f, "Macro_Record_Click")
            SetField(f, "gv_Startup", False)
        End If
        Return f
    End Function

    ''' <summary>The session folder of a prepared form, C:\FileFilter\Searches\N.</summary>
    Public Function SessionFile(ByVal f As Form1, ByVal name As String) As String
        Return "C:\FileFilter\" & GetField(f, "gv_folder") & "\" & name
    End Function

    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Any).GetValue(target)
    End Function

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, Any).SetValue(target, value)
    End Sub

    ''' <summary>Calls one of Form1's own routines by name.</summary>
    Public Function Run(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim m = target.GetType().GetMethods(Any).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Raises an event through the control itself (OnClick, OnCheckedChanged ...), so its Handles wiring runs.</summary>
    Public Sub Raise(ByVal control As Object, ByVal onEvent As String, Optional ByVal e As EventArgs = Nothing)
        Dim m = control.GetType().GetMethods(Any).First(Function(x) x.Name = onEvent AndAlso x.GetParameters().Length = 1)
        Try
            m.Invoke(control, {If(e, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    Public Sub Click(ByVal control As Object)
        Raise(control, "OnClick")
    End Sub

    ''' <summary>
    ''' Runs the action and answers each message box it shows with the given button, and each file
    ''' dialog, when a path to pick is given, by typing it into the dialog's file name box and
    ''' pressing Open (the dialog starts in the path's folder); returns the caption and text of each
    ''' message box and the title of each file dialog.
    ''' </summary>
    Public Function Answering(ByVal answer As DialogResult, ByVal action As Action, Optional ByVal pick As String = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim answered As New HashSet(Of Form)
        If pick IsNot Nothing Then GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", Path.GetDirectoryName(pick)})
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If open.GetType().Name = "MessageBoxForm" Then
                                           shown.Add(open.Text & ": " & open.GetType().GetField("msgbox_text", Any).GetValue(open))
                                           open.DialogResult = answer
                                       ElseIf pick IsNot Nothing AndAlso open.GetType().Name = "DialogForm" AndAlso answered.Add(open) Then
                                           Dim dialog = GetType(CommonDialog).GetNestedType("DialogForm", Any).GetField("owner", Any).GetValue(open)
                                           shown.Add(open.Text)
                                           GetType(FileDialog).GetField("fileNameComboBox", Any).GetValue(dialog).Text = pick
                                           open.BeginInvoke(Sub() GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Any).Invoke(dialog, {Nothing, EventArgs.Empty}))
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>The control's own Visible setting (the form itself is never shown behind the licence check).</summary>
    Public Function Shown(ByVal c As Control) As Boolean
        Return GetType(Control).GetProperty("VisibleInternal", Any).GetValue(c)
    End Function

    ''' <summary>A list box's rows, without trailing blanks and line ends.</summary>
    Public Function Items(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of Object).Select(Function(x) x.ToString().TrimEnd()).ToArray()
    End Function

    ''' <summary>A new empty folder below the working folder.</summary>
    Public Function NewFolder(ByVal name As String) As String
        Dim d = Path.Combine(WorkFolder, name)
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>A new empty folder below the working folder, named with "\" as a Windows user names it (MONO_IOMAP=all pass).</summary>
    Public Function UserFolder(ByVal name As String) As String
        Return NewFolder(name).Replace("/", "\")
    End Function
End Module
