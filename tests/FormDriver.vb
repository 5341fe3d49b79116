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
            For Each d In {"C:\FileFilter", "C:\FileFilter\Data", "C:\FileFilter\Macros", "C:\FileFilter\Logs", "C:\FileFilter\Macros\", "C:\FileFilter\Searches"}
                Directory.CreateDirectory(d)
            Next
            Folder_Number += 1
            SetField(f, "gv_folder", "Searches\" & Process.GetCurrentProcess().Id & "_" & Folder_Number)
            Directory.CreateDirectory("C:\FileFilter\" & GetField(f, "gv_folder"))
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
    ''' Runs the action and answers each message box it shows with the given button; returns the
    ''' caption and text of each box.
    ''' </summary>
    Public Function Answering(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If open.GetType().Name = "MessageBoxForm" Then
                                           shown.Add(open.Text & ": " & open.GetType().GetField("msgbox_text", Any).GetValue(open))
                                           open.DialogResult = answer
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

    ''' <summary>A new empty folder below the working folder.</summary>
    Public Function NewFolder(ByVal name As String) As String
        Dim d = Path.Combine(WorkFolder, name)
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module
