' Designer-side half of a Windows Forms window: the constructor builds its controls, and Dispose
' releases the designer's component container before the base form. It declares the WithEvents
' menu items, buttons and print components, the form-level counters, flags and object references,
' and Win32 calls for suppressing redraw and browsing for a folder.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMechRW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent is the only step, so any setup added here should follow it, once the
    ''' controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, assigning a new control to any of these fields moves Handles-based event
    ''' handlers to that control.
    ''' </summary>
    Friend WithEvents FindByRWCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCameraDelete As System.Windows.Forms.Button
    Friend WithEvents btnRoadWorthyDelete As System.Windows.Forms.Button
    Friend WithEvents btnImagePoolDelete As System.Windows.Forms.Button
    Friend WithEvents AdvancedPropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshPhotoPoolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshMechanicDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MechRWHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEditRWC As System.Windows.Forms.Button
    Friend WithEvents btnEditRego As System.Windows.Forms.Button
    Friend WithEvents btnNewRego As System.Windows.Forms.Button
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MthComplianceReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btnIntegrityCheck As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindByRWCToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshImagePoolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshMechanicDataToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuthorisationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindByCustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Public so code outside the form can read or set them; as Integers they start at zero.
    ''' </summary>
    Public intCameraImages As Integer
    Public intPoolImages As Integer
    Public intRWImages As Integer
    ''' <summary>
    ''' These references are not created here, so each stays Nothing until something assigns it.
    ''' </summary>
    Public cfgConfiguration As Configuration
    Public currentPictureBox As PictureBox
    Public dbMechanicBTR As MechanicBTR
    ''' <summary>
    ''' Not initialised at declaration, so the list is Nothing until created.
    ''' </summary>
    Private lstVehicles As List(Of MechanicStructures.VehicleType_ShortSpec)
    Private objAuthorisation As Authorisation
    Private objPortableDevice As PortableDevice
    Private boolRunAsVM As Boolean = False
    ''' <summary>
    ''' Held as text and starting at "0", not as a number.
    ''' </summary>
    Private strCurrentMechanicCreatedNumber As String = "0"
    ''' <summary>
    ''' The three tab flags all start True, and nothing in this part changes them.
    ''' </summary>
    Private boolCameraTabDirty As Boolean = True
    Private boolImageTabDirty As Boolean = True
    Private boolPoolTabDirty As Boolean = True

    'Globals required for displaying Directory browser
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer,
    ByVal wMsg As Integer, ByVal wParam As Integer,
    ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' WM_SETREDRAW sent with wParam 0 suspends a window's repainting, and a nonzero wParam resumes
    ''' it.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB

    ''' <summary>
    ''' Frees memory from the COM task allocator, such as the item ID list that SHBrowseForFolder
    ''' returns.
    ''' </summary>
    Private Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal hMem As Integer)

    ''' <summary>
    ''' Appends the second string to the first in place, so the first buffer must already be large
    ''' enough.
    ''' </summary>
    Private Declare Function lstrcat Lib "kernel32" Alias "lstrcatA" _
       (ByVal lpString1 As String, ByVal lpString2 As String) As Integer
    ''' <summary>
    ''' Shows the shell folder picker and returns a pointer to an item ID list, or zero if the user
    ''' cancels.
    ''' </summary>
    Private Declare Function SHBrowseForFolder Lib "shell32" _
       (ByRef lpbi As BrowseInfo) As Integer
    ''' <summary>
    ''' Writes the file-system path for the ID list into lpBuffer, which must hold at least MAX_PATH
    ''' characters.
    ''' </summary>
    Private Declare Function SHGetPathFromIDList Lib "shell32" _
       (ByVal pidList As Integer, ByVal lpBuffer As String) As Integer
    ''' <summary>
    ''' 260 is the standard Win32 path length limit used to size the path buffer.
    ''' </summary>
    Private Const MAX_PATH As Short = 260
    ''' <summary>
    ''' This flag limits the folder picker to file-system directories.
    ''' </summary>
    Private Const BIF_RETURNONLYFSDIRS As Short = 1
End Class
