Imports PA900_Datalogging
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Threading
Imports System.Net.Sockets
Imports NationalInstruments.NI4882

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "PA900 Screen Cell Classes, Structures, Instances, etc."

    ''' <summary>
    ''' The cell arrays are declared 0 To NumOfCells - 1, so 57 gives 57 cells indexed 0 to 56.
    ''' Changing this constant resizes Cells and UndoCells together.
    ''' </summary>
    Const NumOfCells As Int32 = 57
    Public Cells(0 To NumOfCells - 1) As PA900ScreenCell 'Holds the PA900 cell data and objects
    ''' <summary>
    ''' Declared with the same bounds as Cells, so each index here lines up with the same index
    ''' there.
    ''' </summary>
    Public UndoCells(0 To NumOfCells - 1) As PA900ScreenCell 'Holds data and objects before change was made for undo purposes
    ''' <summary>
    ''' Holds only one cell at a time, so a second cut or copy replaces whatever the first left
    ''' here.
    ''' </summary>
    Public CutCopyCell As PA900ScreenCell 'Holds cell data and objects that are ready to be pasted into another cell
    Private HolderCell As PA900ScreenCell 'Holds a temporary cell

    ''' <summary>
    ''' Each entry is a whole array of cells, one snapshot per step, not a single cell. Both lists
    ''' are Nothing until created with New, and adding to them before that throws.
    ''' </summary>
    Public UndoList As List(Of PA900ScreenCell())
    Public RedoList As List(Of PA900ScreenCell())

#End Region

#Region "Declarations"


    Private CommsOptions As PA900_Communications    'communication settings

    ''' <summary>
    ''' VB takes 15 as the upper bound, so this array has the 16 entries the color dialog holds.
    ''' </summary>
    Dim CustomColors(15) As Int32 'Holds the Custom Colors for the color dialog box

    ''' <summary>
    ''' Nothing until first assigned, so any code that reads it has to allow for that.
    ''' </summary>
    Dim PreviousGroupBox As System.Windows.Forms.GroupBox   'Stores the previously selected groupbox

#Region "PA900 Cell Array Index to Cell Name Defined Structure"

    Dim UpdateInProgress As Boolean = False

    ''' <summary>
    ''' Space and tab only. Line feed and carriage return are kept apart in lfcrch, so the two sets
    ''' can be used separately.
    ''' </summary>
    Dim whitech() As Char = {" "c, ControlChars.Tab}
    Dim lfcrch() As Char = {ControlChars.Lf, ControlChars.Cr}

    Dim holderDef As DataDef

#End Region

#End Region

#Region "Communications"

    ''' <summary>
    ''' An Integer starts at 0, which equals NOT_CONNECTED_STATUS, so a new form reads as not
    ''' connected until this is set.
    ''' </summary>
    Public overall_status As Integer

    'constants for return values
    Public Const NOT_CONNECTED_STATUS As Integer = 0
    ''' <summary>
    ''' Each link type has its own value from 1 up, and 0 stays for no connection. A new link type
    ''' needs an unused nonzero value.
    ''' </summary>
    Public Const RS232_CONNECTED_STATUS As Integer = 1
    Public Const ENET_CONNECTED_STATUS As Integer = 2
    Public Const GPIB_CONNECTED_STATUS As Integer = 3
    Public Const USB_CONNECTED_STATUS As Integer = 4

#Region "Communication objects and options"

    ''' <summary>
    ''' Until assigned, this holds whichever ConnectionTypes member has the value 0.
    ''' </summary>
    Public ConnectionType As ConnectionTypes

    'define rs232 options
    Public rs232_baud As Integer
    Public rs232_portname As String

    '*****Define physical devices for communication
    'TCP
    Public enet_socket As TcpClient
    Public enet_address As String

    'IEEE
    Public gpib_device As Device
    ''' <summary>
    ''' IEEE 488 primary addresses run from 0 to 30. The default of 0 is itself a valid address, so
    ''' it cannot show on its own that no address was chosen.
    ''' </summary>
    Public gpib_address As Integer
    ''' <summary>
    ''' Starts as IntPtr.Zero, the same value as a null handle.
    ''' </summary>
    Public usbdevice As IntPtr

    Public usb_dev_str As String
    Public usb_index As Integer

#End Region

#End Region

    ''' <summary>
    ''' InitializeComponent creates every control declared below. Until it has run, those fields are
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the components throws. When
        ' disposing is False the call comes from finalization, and the components container is
        ' left alone.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonExportToPA900 As System.Windows.Forms.Button
    Friend WithEvents ButtonImportFromPA900 As System.Windows.Forms.Button
    Friend WithEvents ButtonCommsOptions As System.Windows.Forms.Button
    ''' <summary>
    ''' Because this is WithEvents, assigning a new SerialPort here unhooks its Handles event
    ''' handlers from the old port and attaches them to the new one.
    ''' </summary>
    Friend WithEvents SerialPort1 As SerialPort
    Friend WithEvents LabelGetStartedText As System.Windows.Forms.Label
    Friend WithEvents RadioButtonField2NONE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3NONE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4NONE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel16 As RadioButton
    Friend WithEvents RadioButtonField3Sel15 As RadioButton
    Friend WithEvents RadioButtonField3Sel14 As RadioButton
    Friend WithEvents NumericUpDownField4PercentS As NumericUpDown
    Friend WithEvents RadioButtonField4Sel24 As RadioButton

End Class
