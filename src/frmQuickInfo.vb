' Declares a Windows Forms form class with its designer-managed buttons, context-menu items, color
' and font dialogs, image list, and private state fields. The constructor builds the controls
' through InitializeComponent, and Dispose releases the component container before the base form
' is disposed. It also imports the Win32 SetWindowPos function, with the handles and flags needed
' to change the window's Z-order.
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuickInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it creates and assigns it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is still disposed, and its window handle
        ' released, even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components must
            ' not be touched; components is Nothing when no designer component needed the
            ' container.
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
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and assigning a
    ''' new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Button20 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents mnuClear As ToolStripMenuItem
    Friend WithEvents mnuClearItem As ToolStripMenuItem
    Friend WithEvents mnaCustomize As ToolStripMenuItem
    Friend WithEvents mnuLabel As ToolStripMenuItem
    Friend WithEvents Separator6 As ToolStripSeparator
    Friend WithEvents txtLabel As ToolStripTextBox
    Friend WithEvents Separator7 As ToolStripSeparator
    Friend WithEvents mnuLabRen As ToolStripMenuItem
    Friend WithEvents mnuColor As ToolStripMenuItem
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents mnuBackColor As ToolStripMenuItem
    Friend WithEvents mnuForeColor As ToolStripMenuItem
    Friend WithEvents Separator9 As ToolStripSeparator
    Friend WithEvents Separator12 As ToolStripSeparator
    Friend WithEvents Separator14 As ToolStripSeparator
    Friend WithEvents Separator15 As ToolStripSeparator
    Friend WithEvents mnulabelRename As ToolStripMenuItem
    Friend WithEvents lblSetItem As ToolStripMenuItem
    Friend WithEvents mnuResetFormat As ToolStripMenuItem
    Friend WithEvents Separator8 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuRenClose As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuLabelClose As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuPosition As ToolStripMenuItem
    Friend WithEvents FormToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ITEMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents mnuSave As ToolStripMenuItem
    Friend WithEvents mnuFormatMode As ToolStripMenuItem
    Friend WithEvents mnuCopyFormat As ToolStripMenuItem
    Friend WithEvents mnuPasteFormat As ToolStripMenuItem
    Friend WithEvents mnuFont As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents mnuCloseCustomize As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator

    Dim tMove As Boolean
    Dim borderX, borderY As Integer

    Dim tUpdate As Boolean

    Dim formName As String

    ''' <summary>
    ''' SetWindowPos returns True on success; hWndInsertAfter selects where the window goes in the
    ''' Z-order.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
    ''' <summary>
    ''' OR these flags together to change only the Z-order: SWP_NOSIZE Or SWP_NOMOVE gives &amp;H3,
    ''' and X, Y, cx and cy are then ignored.
    ''' </summary>
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOMOVE As Integer = &H2
    ''' <summary>
    ''' 17 (&amp;H11) is the Win32 virtual-key code for the Ctrl key.
    ''' </summary>
    Public Const VK_CONTROL As Integer = 17

    ''' <summary>
    ''' These are Shared ReadOnly because an IntPtr cannot be a Const. Passing -1 puts the window
    ''' above all non-topmost windows, and -2 returns it behind the topmost ones.
    ''' </summary>
    Private Shared ReadOnly HWND_TOPMOST As New IntPtr(-1)
    Private Shared ReadOnly HWND_NOTOPMOST As New IntPtr(-2)

    Dim tCols, tRows As Integer
    Dim resized As Boolean

    Dim fromButton As Button

    Dim tempButton As Button
    Dim InFormatMode As Boolean

End Class
