' Holds the main form's private settings and mode flags, which the form's other members share,
' along with its constructor and disposal.
Imports System.ComponentModel
Imports System.Xml.XPath

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Dim at class level makes each field Private to Form1, and every form instance keeps its
        ''' own copy.
        ''' </summary>
        Dim gv_CustomerVersion As Boolean = True
        Dim gv_ProgramName As String = "CTFileFilter"

        Dim gv_ProVersion As Boolean = False
        Dim gv_Expiry_Date As Date = #12/15/2014 11:59:59 PM#

        Dim gv_Info_Version = "FileFilter v1430 - Release 26th June 2014"
        Dim gv_Info_Version2 = ""
        Dim gv_LineLimit As Integer = 100
        Dim gv_LineLimitReached As Boolean = False
        Dim gv_check_quotes_import As Boolean = False
        Dim gv_stop As String = False
        Dim gv_macro_record As Boolean = False
        Dim gv_macro_play As Boolean = False
        Dim gv_Automated_Macro_Play As Boolean = False
        Dim gv_macro_edit As Boolean = False
        Dim gv_macro_skip As Boolean = False
        Dim gv_new_column_header As Boolean = False

        Dim gv_Not_Found_List_Number As Short = 0
        Dim gv_Not_Found_List_Use As Boolean = True

        Dim gv_ListAllFiles As Boolean = False

        Dim gv_macro_running As String = ""
        Dim gv_LoadSuccessful As Boolean = False

        Dim gv_FilterColumnsTickStatus As String = ""
        Dim gv_ViewOffset As Long = 0


        Dim gv_macro_play_clicked As Boolean = False

        Dim gv_Startup As Boolean = True

        Dim gv_RecordChosenMacro As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first so the designer-built controls exist before anything uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is true (an explicit Dispose call rather
            ' than finalization) and only if the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally, the base disposal still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
