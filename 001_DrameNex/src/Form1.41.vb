' Declares part of a Windows Forms form that also implements IMessageFilter: WithEvents control
' fields, plus nested enums and a structure holding two phases' start and end times. Option Strict
' and Option Explicit require every variable to be declared and every narrowing conversion to be
' written out.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Math
Imports System.IO.Ports
Imports Microsoft.Win32

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls.
    ''' </summary>
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents C4_RCAdvancedTab As TabPage
    Friend WithEvents Label108 As System.Windows.Forms.Label
    ''' <summary>
    ''' Members run 0 to 6 in declaration order, so an unassigned variable holds None.
    ''' </summary>
    Private Enum C4_ClockedOutputs
        None
        NewPhase1
        NewPhase2
        Phase1Start
        Phase1End
        Phase2Start
        Phase2End
    End Enum
    Friend WithEvents N4_RCTabControl As TabControl
    Friend WithEvents N4_RCBearerTab As TabPage
    Friend WithEvents N4_RCModemTab As TabPage
    Friend WithEvents C4_RegularCheckBox As CheckBox
    Friend WithEvents C4_RegularIntervalComboBox As ComboBox
    Friend WithEvents C4_RegularWakeupTimePicker As DateTimePicker
    Friend WithEvents C4_RegularDayLabel As Label
    Friend WithEvents C4_RegularTimeLabel As Label
    Friend WithEvents C4_RegularDayComboBox As ComboBox
    Friend WithEvents N4_SubDailyDataIntervalComboBox As ComboBox
    Friend WithEvents Label283 As Label
    Friend WithEvents N4_SubDailyDataSyncComboBox As ComboBox
    Friend WithEvents N4_SubDailyDataCheckBox As CheckBox
    ''' <summary>
    ''' Mirrors the C4_Regular controls above, one to one by name suffix.
    ''' </summary>
    Friend WithEvents N4_RegularCheckBox As CheckBox
    Friend WithEvents N4_RegularIntervalComboBox As ComboBox
    Friend WithEvents N4_RegularWakeupTimePicker As DateTimePicker
    Friend WithEvents N4_RegularDayLabel As Label
    Friend WithEvents N4_RegularTimeLabel As Label
    Friend WithEvents N4_RegularDayComboBox As ComboBox
    Friend WithEvents Label277 As Label
    Friend WithEvents Label298 As Label
    Friend WithEvents Label293 As Label
    Friend WithEvents Label282 As Label
    Friend WithEvents Label312 As Label
    Friend WithEvents Label302 As Label
    ''' <summary>
    ''' Unset fields hold DateTime.MinValue, and assigning the structure copies all four fields.
    ''' </summary>
    Structure SaveTimes
        Dim Phase1Start As DateTime
        Dim Phase1End As DateTime
        Dim Phase2Start As DateTime
        Dim Phase2End As DateTime
    End Structure
    ''' <summary>
    ''' Unknown is set to -1, so the rest count from 0: CSD is 0, SMS 1, GPRS_IP 2, WITS 3 and
    ''' Satellite 4. An unassigned variable therefore reads as CSD, not Unknown.
    ''' </summary>
    Enum RemoteCommsMode
        Unknown = -1
        CSD
        SMS
        GPRS_IP
        WITS
        Satellite
    End Enum
    ''' <summary>
    ''' None is 0, so an unassigned variable holds None.
    ''' </summary>
    Enum PCSLine
        None
        Standby
        Active
        Failsafe
    End Enum
End Class
