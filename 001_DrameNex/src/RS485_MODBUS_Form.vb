' Declares the designer-generated part of a Windows Forms dialog for setting up RS-485 Modbus
' channels. It holds rows of combo boxes, text boxes, check boxes and warning picture boxes, most
' numbered 1 to 8, plus OK and Cancel buttons. It also keeps ConfigMemory, a byte buffer for the
' configuration data, and fixed byte offsets into it for a communications byte and the first
' channel's settings. Parallel arrays of controls and of option strings let a channel's row be
' reached by index instead of by field name. None of these arrays is assigned in these
' declarations, so each is Nothing until set.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RS485_MODBUS_Form
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and assigning a
    ''' different control to a WithEvents field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents RLink2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ID1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Scale1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataType1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Command1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Power1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents RLink1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Address1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Index1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Sample1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RLink3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RLink4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RLink5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RLink6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RLink7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RLink8ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Power2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Power3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Power4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Power5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Power6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Power7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Power8ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sensor1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ID2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ID3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ID4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ID5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ID6TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ID7TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ID8TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Sensor2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sensor3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sensor4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sensor5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    ''' <summary>
    ''' A field named CancelButton would shadow the CancelButton property that Form already has, so
    ''' this field is named CancelButton1.
    ''' </summary>
    Friend WithEvents CancelButton1 As System.Windows.Forms.Button
    Friend WithEvents CommandTablePanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Parity1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Parity2ComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' There is one warning picture box for each of Power1ComboBox through Power8ComboBox, with
    ''' matching numbers.
    ''' </summary>
    Friend WithEvents PowerWarning1PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PowerWarning2PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PowerWarning3PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PowerWarning4PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PowerWarning5PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PowerWarning6PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PowerWarning7PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PowerWarning8PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BusPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' These are declared from 8 down to 1. The order of field declarations has no effect on where
    ''' controls appear or on tab order.
    ''' </summary>
    Friend WithEvents Signed8CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Signed7CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Signed6CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Signed5CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Signed4CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Signed3CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Signed2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Signed1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label

#Region "Config Memory Addresses"
    ''' <summary>
    ''' The offsets below are only valid indexes if this buffer holds at least 282 bytes, because
    ''' the highest one, CH0_SETUP2, is 281.
    ''' </summary>
    Friend ConfigMemory() As Byte   'Contains all the config file data. This class works on a specific block of data from within the main config file
    ''' <summary>
    ''' Because these are UShort, they widen to Integer without loss when used as array indexes.
    ''' </summary>
    Const COMMS_CONFIG As UShort = 258
    ''' <summary>
    ''' The five CH0 offsets run from 277 through 281 with no gaps. That is five bytes, one fewer
    ''' than CHANBLOCKSIZE.
    ''' </summary>
    Const CH0_SETUP1 As UShort = 277
    Const CH0_SLAVEID As UShort = 278
    Const CH0_ADD_H As UShort = 279
    Const CH0_ADD_L As UShort = 280
    Const CH0_SETUP2 As UShort = 281
    ''' <summary>
    ''' This is an Integer, not a UShort. Adding it to one of the UShort offsets above gives an
    ''' Integer result, so 277 + 6 = 283 cannot overflow UShort arithmetic.
    ''' </summary>
    Const CHANBLOCKSIZE As Integer = 6
#End Region
#Region "On Form Events"
    'Set up an array of all the controls for easy handling
    Dim BusComboBoxes() As ComboBox
    ''' <summary>
    ''' Because these use Dim at class level, each array is a private field. Each one starts as
    ''' Nothing, and indexing it before it is assigned throws NullReferenceException.
    ''' </summary>
    Dim PowerComboxBoxes() As ComboBox
    Dim PowerWarningPictureBoxes() As PictureBox
    Dim PowerWarnings() As String
    Dim IDTextBoxes() As TextBox
    Dim SensorComboBoxes() As ComboBox
    Dim CommandComboBoxes() As ComboBox
    Dim AddressTextBoxes() As TextBox
    Dim DataTypeComboBoxes() As ComboBox
    Dim SignedCheckBoxes() As CheckBox
    Dim ScaleComboBoxes() As ComboBox
    Dim SampleComboBoxes() As ComboBox
    Dim IndexCheckBoxes() As CheckBox
    Dim SerialRateComboBoxes() As ComboBox
    Dim ParityComboBoxes() As ComboBox
    Dim WakeupCheckBoxes() As CheckBox
    ''' <summary>
    ''' These option lists are plain string arrays. Like the control arrays, each stays Nothing
    ''' until it is assigned.
    ''' </summary>
    Dim ControlOutputs() As String
    Dim Sensors() As String
    Dim Scalers() As String
    Dim DataTypes() As String
    ''' <summary>
    ''' Signed is the only value array that holds Boolean instead of String. This matches the
    ''' Boolean Checked state of the check boxes in SignedCheckBoxes.
    ''' </summary>
    Dim Signed() As Boolean
    Dim Samples() As String
    Dim Parities() As String
#End Region

End Class
