' Part of the main window form: it holds the form's state, such as the device dictionary and key
' object, and the WithEvents menu and tool strip items that event handlers can bind to.
Imports TalriZo
Imports TalriZo.Types

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements iFrameworkCallback
    Implements iSetLanguage, iConnectionMonitorEvent

    Private Const c_MinSizeTopoCat As Integer = 100

    ''' <summary>
    ''' Declared without New, so it stays Nothing until it is assigned a dictionary; calling Add or
    ''' reading an item before then throws.
    ''' </summary>
    Private developeDevices As Dictionary(Of String, clsDevice)

    'variables for menü items

    'variable to pass the current TabPage
    Private TABAtMouseDown As TabPage

    'variable to save temp variable

    Public HaspKey As clsHaspKey

    Private VID_PID_device As String

    ' Variable to remember whether leftPanel is being resized.

    Private MeWidth As Integer

    ''' <summary>
    ''' Windows sends this message (537 decimal) to top-level windows when a device is added or
    ''' removed, so a window procedure can compare it with Message.Msg.
    ''' </summary>
    Private Const WM_DEVICECHANGE As Int32 = &H219        ' device change event
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these items, and assigning a new object to a field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents TSM_Options_Options_WSOrderPath As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TSL_WSOrderPath As ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents DatenloggerToolStripMenuItem1 As ToolStripMenuItem

    Friend WithEvents TSM_Help_Support As ToolStripMenuItem

    Friend WithEvents TSP_Help_Documentation As ToolStripMenuItem
    Friend WithEvents Sensor As ToolStripMenuItem
    Friend WithEvents IC40 As ToolStripMenuItem
    Friend WithEvents System400 As ToolStripMenuItem
    Friend WithEvents System500 As ToolStripMenuItem
    Friend WithEvents UVC As ToolStripMenuItem
    Friend WithEvents BCU46x As ToolStripMenuItem
    Friend WithEvents BCU480 As ToolStripMenuItem
    Friend WithEvents BCU56x As ToolStripMenuItem
    Friend WithEvents BCU570 As ToolStripMenuItem
    Friend WithEvents BCU580 As ToolStripMenuItem
    Friend WithEvents FCU50x As ToolStripMenuItem
    Friend WithEvents BCM400B1 As ToolStripMenuItem
    Friend WithEvents BCM500 As ToolStripMenuItem
    Friend WithEvents BCM400B2 As ToolStripMenuItem
    Friend WithEvents FDU500ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FDU5 As ToolStripMenuItem
End Class
