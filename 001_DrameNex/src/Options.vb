' Reads and writes the program's settings in the Windows registry, and checks an RSA-signed
' licence key that unlocks optional features. InitialiseOptions runs first. It finds which
' all-users key exists and decides whether settings live per user, per machine or in an old legacy
' location. It then fills the shared CurrentOptions through LoadOptions, writes it back through
' SaveOptions, and removes the legacy key after migrating it. LoadOptions fills any OptionsStruct
' passed by reference and substitutes defaults for missing values, while SaveOptions always writes
' CurrentOptions, one group per set bit of its mask. AllUsersKey and InstallType are set by
' InitialiseOptions and used by both of the other routines to pick the registry location.
Option Explicit On
Option Infer Off

Imports System.Net.NetworkInformation
Imports System.Security
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization

Imports Microsoft.Win32

Module Options

    ''' <summary>
    ''' Bit flags recording which registry locations were found. InitialiseOptions always sets
    ''' New_Current_User and adds at most one of the two all-users bits, so after it runs the value
    ''' is 2, 6 or 10.
    ''' </summary>
    Friend Enum TypeOptionsMasks
        Legacy = 1
        New_Current_User = 2
        New_All_Users_32 = 4
        New_All_Users_64 = 8
    End Enum

    ''' <summary>
    ''' Starts at zero and is built up by addition in InitialiseOptions, which gives the right
    ''' result only because each flag is added at most once.
    ''' </summary>
    Friend CurrentTypeOptions As TypeOptionsMasks = CType(0, TypeOptionsMasks)

    ''' <summary>
    ''' Holds the AllUsersInstall value found under a machine key, or -1 when neither the plain nor
    ''' the WOW6432Node location has it; 0 or more means an all-users install was recorded.
    ''' </summary>
    Friend InstallType As Integer
    ''' <summary>
    ''' Full registry path of the machine key that held AllUsersInstall, or an empty string when
    ''' neither did; LoadOptions and SaveOptions use it whenever the all-users location is chosen.
    ''' </summary>
    Friend AllUsersKey As String
    Private Const ALLUSERSINSTALL_S = "AllUsersInstall"

    ''' <summary>
    ''' Selects the root key LoadOptions reads from; the values are only compared, never stored.
    ''' </summary>
    Friend Enum LoadOptionsMode
        CurrentUser = 0
        AllUsers = 1
        LegacyVB = 2
    End Enum


    'software
    Private Const SWR = "SOFTWARE\"
    ''' <summary>
    ''' Paths are in the form Registry.GetValue and Registry.SetValue expect, with the hive name as
    ''' the first component.
    ''' </summary>
    Private Const HKCU_SW = "HKEY_CURRENT_USER\" & SWR
    Private Const HKLM_SW = "HKEY_LOCAL_MACHINE\" & SWR

    ''' <summary>
    ''' The 32-bit registry view on 64-bit Windows; paths using it are tried only after the plain
    ''' path is not found.
    ''' </summary>
    Private Const WOW64 = "WOW6432Node\"
    Private Const TECHLIM = "TellanoLtd\"

    'VB legacy
    Private Const VB_TECHWINGPS = "VB and VBA Program Settings\Tellano DrameNex"
    ''' <summary>
    ''' Old settings location; finding its Files group under the current user is what sends
    ''' InitialiseOptions into the migration branch.
    ''' </summary>
    Private Const HKCU_SW_VB_TECHWINGPS = HKCU_SW & VB_TECHWINGPS

    'from 1.33
    Private Const DRAMENEX = "DrameNex"
    Private Const HKCU_SW_DRAMENEX = HKCU_SW & TECHLIM & DRAMENEX
    Private Const HKLM_SW_DRAMENEX = HKLM_SW & TECHLIM & DRAMENEX
    Private Const HKLM_SW_WOW64_DRAMENEX = HKLM_SW & WOW64 & TECHLIM & DRAMENEX

    Friend Const HKCU_SW_TECHLTD = HKCU_SW & TECHLIM

    Friend Const PMACCONFIGDIR_S = "ConfigDirectory"

    Private Const PMCOM = "PMACPlus\PMCommon32"
    ''' <summary>
    ''' Machine keys probed at the end of InitialiseOptions to set PmComDefaultDirKey.
    ''' </summary>
    Private Const HKLM_SW_PMCOM = HKLM_SW & TECHLIM & PMCOM
    Private Const HKLM_SW_WOW64_PMCOM = HKLM_SW & WOW64 & TECHLIM & PMCOM

    Friend Const PMCOMDEFAULTDIR_S = "DefaultDir"

    ''' <summary>
    ''' Path of whichever of the two machine keys tried exists, or empty if neither does; set at the
    ''' end of InitialiseOptions.
    ''' </summary>
    Friend PmComDefaultDirKey As String

    'both types of installs
    Private Const MISCGROUP_S = "Misc"
    '1.39 : All users install moved from Comms group to Misc
    Private Const SOUND_S = "Sound"
    ''' <summary>
    ''' Together with Sound above, these are older per-feature True/False values; LoadOptions reads
    ''' them only when the combined Options1 hex value is absent.
    ''' </summary>
    Private Const DIAGNOSTICS_S = "Diagnostics"
    Private Const DEVELOP_S = "Develop"
    Private Const ESCQUIT_S = "EscQuit"
    Private Const CSOALARMS_S = "CSOAlarms"

    ''' <summary>
    ''' Read only when Options2 is absent: unless it is exactly "True", the HWBuild bit is removed
    ''' from the default bit set.
    ''' </summary>
    Private Const PRODUCTION_S = "Production"
    ''' <summary>
    ''' Written by SaveOptions under Misc as a DWord 1 or 0, and read by InitialiseOptions from the
    ''' current user's key to choose per-user or all-users storage.
    ''' </summary>
    Private Const ALLUSERS_S = "AllUsers"
    ''' <summary>
    ''' Stored either as the text "Local" or as a number; LoadOptions maps "Local" to the -100
    ''' sentinel.
    ''' </summary>
    Private Const CLOCKSETTING_S = "ClockSet"
    Private Const SHOWMAPURL_S = "ShowMapURL"
    Private Const DEFAULTSHOWMAPURL_S = "https://www.google.com/maps/place/%LT+%LN"
    Private Const RAWDISPLAYMODE_S = "RawDisplayMode"

    'from 1.33
    Private Const RESERVOIRFULLSCALE_S = "ReservoirFullScale"

    'from 1.38
    Private Const CSOALARMTHRESHOLDS_S = "CSOAlarmThresholds"

    ''' <summary>
    ''' Base64 licence key text; written only when SaveOptions gets the LicenceKey mask bit.
    ''' </summary>
    Private Const LICENCEKEY_S = "LicenceKey"

    ''' <summary>
    ''' Feature bit sets stored as upper-case hexadecimal text without a prefix, written with Hex
    ''' and read back with Convert.ToUInt64 in base 16.
    ''' </summary>
    Private Const OPTIONS1_S = "Options1"
    Private Const OPTIONS2_S = "Options2"


    Private Const COMMSGROUP_S = "Comms"
    Private Const COMMPORT_S = "CommPort"
    Private Const INITIALCOMMSRATE_S = "InitialCommsRate"
    Private Const HIGHC4COMMSRATE_S = "HighCommsRate"
    Private Const HIGHN4COMMSRATE_S = "HighN4CommsRate"
    Private Const USEHIGHRATEFOREMIP_S = "UseHighRateForEMIP"
    Private Const AUTODETECT_S = "AutoDetect"
    Private Const COMMSTIMEOUT_S = "CommsTimeout"

    'from 1.35
    Private Const WIFIDEVICENAME_S = "WiFiDeviceName"
    Private Const DEFAULTPLMN_S = "DefaultPLMN"

    Private Const FILESGROUP_S = "Files"
    Private Const DATAFILEDIR_S = "DataDir"
    Private Const DATAFILENAMING_S = "DataNaming"
    Private Const DATAFILEFORMAT_S = "DataFormat"
    Private Const LOGGERFILEDIR_S = "LoggerDir"
    Private Const CONFIGFILEDIR_S = "ConfigDir"
    Private Const FIRMWAREFILEDIR_S = "FirmwareDir"
    'VB NewLog used "GraphProgramDir"
    '.NET used "Winlog" (not needed)
    Private Const GRAPHPROGRAMDIR_S = "GraphProgram"
    ''' <summary>
    ''' Stored as the integer value of GraphFileChoiceType; LoadOptions defaults it to Internal (2).
    ''' </summary>
    Private Const GRAPHFILECHOICE_S = "GraphFileChoice"

    'from 1.33
    Private Const LOGGERINFOFILEDIR_S = "LoggerInfo"
    Private Const EXCEPTIONSFILEDIR_S = "ExceptionsDir"

    'from 1.40
    Private Const DWLFILEDIR_S = "DWLDir"

    Private Const FNKEYSGROUP_S = "FnKeys"
    ''' <summary>
    ''' Value names are built by appending numbers: Ctrl-F1 to Ctrl-F10 for the old single-page
    ''' layout, Page1 to Page10 for page names, and PageN-Ctrl-FM for key M of page N.
    ''' </summary>
    Private Const CTRLF_S = "Ctrl-F"
    Private Const PAGE_S = "Page"
    Private Const CURRENTPAGE_S = "CurrentPage"
    ''' <summary>
    ''' Size of both dimensions of FnKeyString and of FnKeyPageName. The load and save loops use the
    ''' literal 10, so any change here must be matched there.
    ''' </summary>
    Friend Const MAXPAGES = 10

    Private Const SIMULATORGROUP_S = "Simulator"
    Private Const SIMUCOMMSRATE_S = "CommsRate"
    Private Const SIMUVERSION_S = "Version"
    Private Const SIMUEXPANSION_S = "Expansion"
    Private Const SIMUC4SMODE_S = "C4SMode"
    Private Const SIMUC4SPREMIUMFEATURES_S = "PremiumFeatures"
    Private Const SIMUC4SCHANNEL1_S = "C4SChannel1"
    Private Const SIMUC4SPRESSURE1_S = "C4SPressure1"
    Private Const SIMUC4SPRESSURE2_S = "C4SPressure2"
    Private Const SIMUMEMORYSIZE_S = "MemorySize"
    Private Const SIMUMODEMGPRS_S = "GPRS"
    Private Const SIMUMODEMWITS_S = "WITS"
    'from 1.38
    Private Const SIMUMODEMALWAYSON_S = "ModemAlwaysOn"

    ''' <summary>
    ''' Prefix of LiveInput1 to LiveInput8, each a comma-separated record parsed in LoadOptions and
    ''' built in SaveOptions.
    ''' </summary>
    Private Const SIMULIVEINPUT_S = "LiveInput"

    ''' <summary>
    ''' Value names under EditCP are display texts containing spaces and symbols; the registry
    ''' accepts them as given.
    ''' </summary>
    Private Const EDITCPGROUP_S = "EditCP"
    Private Const PROFILECOL_S = "Profile"
    Private Const ORIGPROFILECOL_S = "Original Profile"
    Private Const PRVMAXMINCOL_S = "PRV Max/Min"
    Private Const FMAXFMINCOL_S = "Fmax & Fmin"
    Private Const PMAXPMINCOL_S = "Pmax & Pmin"
    Private Const OVERLAYDATACOL_S = "Overlay Data"
    Private Const LIVEOUTLETCOL_S = "Live Outlet"
    Private Const INSETREGIONCOL_S = "Inset Region"

    Private Const FCPPULSE_S = "Flow Profile Pulse"
    Private Const FCPTIMEUNIT_S = "Flow Profile Time Unit"

    ''' <summary>
    ''' Shared settings instance that SaveOptions always writes. It is built with the dummy argument
    ''' so its arrays exist before LoadOptions fills them.
    ''' </summary>
    Friend CurrentOptions As New OptionsStruct(0)

    Friend UnivCalMeterImpedance As Single = 0 '4-62# for universal meters

    Friend LastConfigFileName As String = ""

    Friend SessionDataFileDir As String
    Friend Const DEFAULTDATADIR = "Data"
    Friend SessionLoggerFileDir As String
    Friend Const DEFAULTLOGGERDIR = "Loggers"
    Friend SessionConfigFileDir As String
    Friend Const DEFAULTCONFIGDIR = "Config"
    Friend SessionFirmwareFileDir As String = ""
    Friend Const DEFAULTFIRMWAREDIR = "Firmware"
    Friend Const DEFAULTLOGGERINFODIR = "LoggerInfo"
    Friend Const DEFAULTEXCEPTIONSDIR = "Exceptions"
    Friend Const DEFAULTDWLDIR = "DWL"

    Friend LastFirmwareFileName As String = ""
    Friend LastDWLFileName As String = ""


    ''' <summary>
    ''' Labels in the same order as the bits of Options1, so entry i describes value 2^i; ten labels
    ''' for ten bits.
    ''' </summary>
    Friend Options1Text() As String = {"Enable sound for comms errors and reading data", "Diagnostics menu", "Simulator menu", _
        "Tools > Terminal > Options > ESC closes window", "Tools > Terminal > Modem > Wake: show cells with LAC=FFFF", _
        "Tools > Terminal > Modem > Wake: show battery voltage", "Program exit: present choice to disconnect", _
        "Alarm tab: CSO alarms", "General tab: enable GPS Location (applies when DrameNex started)", "Logger > Configure > Edit: Show Changes button"}

    ''' <summary>
    ''' Labels in the same order as the bits of Options2, so entry i describes value 2^i; twelve
    ''' labels for twelve bits.
    ''' </summary>
    Friend Options2Text() As String = {"Tools > Hardware Build", "Tools > Hardware Build: CPLD power option", "Diagnostics > Scan Headers", _
        "Diagnostics > Show Queue", "Channels tab > Advanced: right-click options", "Simulator > Simulator Control: show monitor panel", _
        "Tools > Terminal > Modem > Send Message", "Newlog 4 / E5565 comms", "Regulo options context menu: create Licence Key", "Regulo options: allow edit", _
        "MCR Bypass context menu: create Licence Key", "Logger > Configure > Edit"}

    ''' <summary>
    ''' Bit values combined into OptionsStruct.OptionsList1. Each member is a distinct power of two,
    ''' so Sound + TermESC + ShowConfigChanges = 1 + 8 + 512 = 521, stored as "209".
    ''' </summary>
    Friend Enum Options1 'from 1.33
        Sound = 1
        DiagMenu = 2
        SimuMenu = 4
        TermESC = 8
        AllCells = 16
        BattVolt = 32
        Disconnect = 64
        CSOAlarms = 128 '1.38
        GPSLocation = 256 '1.39
        ShowConfigChanges = 512 '1.40
    End Enum

    ''' <summary>
    ''' Bit values in OptionsStruct.OptionsList2. LoadOptions ANDs that set with the licensed
    ''' options, so a bit stays set only if a matching licence key grants it.
    ''' </summary>
    Friend Enum Options2 'from 1.33
        HWBuild = 1
        CPLDPWR = 2
        ScanHdrs = 4
        ShowQueue = 8
        ChAdvRClk = 16
        SimuMon = 32
        SendMsg = 64
        Newlog4 = 128
        CreateReguloKey = 256 '1.34
        ReguloOptions = 512 '1.37
        CreateMCRKey = 1024 '1.37
        ConfigureEdit = 2048 '1.40
    End Enum

    ''' <summary>
    ''' Persisted as its integer value.
    ''' </summary>
    Friend Enum GraphFileChoiceType
        NoParam = 0
        DataFilesFolder = 1
        Internal = 2
        DrameNex = 3
    End Enum

    ''' <summary>
    ''' Selects which groups SaveOptions writes. All is &amp;HFFFF, which covers every group up to
    ''' OptionsList2 (2048) but not LicenceKey (65536), so saving All never writes the licence key;
    ''' that must be requested separately.
    ''' </summary>
    Public Enum SaveOptionsMasks
        All = &HFFFF
        AllUsers = 1
        Misc = 2
        Comms = 4
        Files = 8
        FnKeys = 16
        Simulator = 32
        SimulatorControl = 64
        EditCPColours = 128
        EditCPFlowOptions = 256
        ReservoirFullScale = 512
        CSOAlarmThresholds = 1024
        OptionsList2 = 2048
        LicenceKey = 65536
    End Enum


    ''' <summary>
    ''' Result of GetLicenceKeyInfo. Options and MACAddress are filled only when Valid is True. A
    ''' valid key whose MAC matches no adapter leaves MACAddressMatch False.
    ''' </summary>
    Public Structure LicenceKeyInfo
        Public Valid As Boolean
        Public AllUsers As Boolean
        Public Options As ULong
        Public MACAddress() As Byte
        Public MACAddressMatch As Boolean
    End Structure

    ''' <summary>
    ''' Every setting the program keeps. The arrays are allocated only by the New(dummy)
    ''' constructor, so a default-initialised structure leaves them Nothing.
    ''' </summary>
    Public Structure OptionsStruct
        ''' <summary>
        ''' Also decides which base folder LoadOptions passes to GetDefaultPath and which key
        ''' SaveOptions writes.
        ''' </summary>
        Public AllUsers As Boolean 'indicates user administration permission for HKLM Registry (Win7)

        ''' <summary>
        ''' -100 stands for the stored text "Local"; any other value is the number that was stored.
        ''' </summary>
        Public ClockSetting As Short

        Public ShowMapURL As String
        Public RawDisplayMode As Boolean
        Public ReservoirFullScale As String '@@0 cm or psi
        Public CSOAlarmThresholds As String '100% full, 95%, 90%, 85% for each reservoir
        ''' <summary>
        ''' Bit sets of Options1 and Options2 members. LicensedOptions holds the bits granted by a
        ''' valid, MAC-matched key, and is 0 otherwise.
        ''' </summary>
        Public OptionsList1 As ULong
        Public OptionsList2 As ULong                          'from 1.33
        Public LicenceKey As String
        Public LicensedOptions As ULong

        'comms
        Public PortName As String

        Public InitialCommsRate As Integer
        Public HighC4CommsRate As Integer
        Public HighN4CommsRate As Integer
        Public UseHighRateForEMIP As Boolean
        Public AutoDetect As Boolean
        Public CommsTimeout As Integer
        Public WiFiDeviceName As String
        Public DefaultPLMN As String

        'files
        Public DataFileDir As String
        Public DataFileNaming As Short
        Public DataFileFormat As Short
        Public LoggerFileDir As String
        Public ConfigFileDir As String
        Public FirmwareFileDir As String

        Public GraphProgramFile As String
        Public GraphFileChoice As GraphFileChoiceType 'from 1.29, was bool GraphInternal

        'from 1.33
        Public LoggerInfoFileDir As String
        'from 1.33
        Public ExceptionsFileDir As String

        Public DWLFileDir As String

        'fnkeys
        Public FnKeyCurrentPageIndex As Short 'the current fnkey page (from 1 to MAXPAGES so is an index)
        ''' <summary>
        ''' Page titles default to "Page 1" to "Page 10". The current page index above is held
        ''' zero-based in memory and stored one-based in the registry.
        ''' </summary>
        Public FnKeyPageName() As String '(MAXPAGES)
        ''' <summary>
        ''' The first index is the page and the second the key number, both zero-based.
        ''' </summary>
        Public FnKeyString(,) As String '(MAXPAGES, MAXPAGES)

        'simulator
        Public SimuCommsRate As Integer
        Public SimuVersion As String
        Public SimuExpansion As Logger_C4_Protocol.C4S_EXP
        Public SimuC4SMode As Byte '0=Profile,1=Scope,2=Step. Actually in C4S_OP.CfgId.FlgP - if specify CfgId.FlgP in C4S_CFG.CNFG
        Public SimuC4SPremiumFeatures As Boolean
        Public SimuC4SChannel1 As Logger_C4_Protocol.ChanCfg
        Public SimuC4STransducer1 As Boolean
        Public SimuC4STransducer2 As Boolean
        Public SimuMemorySize As Byte
        Public SimuModemGPRS As Boolean
        Public SimuModemWITS As Boolean
        'from 1.38
        Public SimuModemAlwaysOn As Boolean

        'simulator control
        Public SimuControlEvent() As Single 'Double 'set time for data item, HHMMSS.FFF
        Public SimuControlState() As Boolean 'true or false
        Public SimuControlFrequency() As UShort 'Short 'frequency in 100*Hz
        Public SimuControlVoltage() As UShort 'Short 'voltage in millivolts
        ''' <summary>
        ''' Read from and written to only the first LiveInput record, as its optional fifth field.
        ''' </summary>
        Public SimuControlShaftEnc As Integer

        'edit cp 
        'from 1.28 : define an ARGB structure
        Public EditCPcolours As EditCP_Parent.GraphColours

        'edit cp flow
        Public FlowPulse As String
        Public FlowTimeUnit As String

        ''' <summary>
        ''' Structures cannot declare a parameterless constructor, so the unused argument exists
        ''' only to run this allocation. ReDim n gives n+1 elements: eight simulator entries and a
        ''' 10 by 10 function key table.
        ''' </summary>
        Public Sub New(ByVal dummy As Object)
            ReDim SimuControlEvent(7)
            ReDim SimuControlState(7)
            ReDim SimuControlFrequency(7)
            ReDim SimuControlVoltage(7)
            ReDim FnKeyPageName(MAXPAGES - 1)
            ReDim FnKeyString(MAXPAGES - 1, MAXPAGES - 1)
            EditCPcolours = New EditCP_Parent.GraphColours
        End Sub

    End Structure

    ''' <summary>
    ''' Chooses the settings location and loads CurrentOptions; it sets AllUsersKey, InstallType and
    ''' CurrentOptions.AllUsers, which LoadOptions and SaveOptions depend on. When the legacy key
    ''' exists, AllUsers is true only for InstallType 1, and all groups are saved to the new
    ''' location before the legacy tree is deleted, so no values are lost.
    ''' </summary>
    Friend Sub InitialiseOptions()
        Dim temp As Object

        ' Every run sets the current-user flag. The all-users bits added below give 2 + 4 = 6 when
        ' the plain machine key has AllUsersInstall, and 2 + 8 = 10 when only the WOW6432Node key
        ' has it.
        CurrentTypeOptions = TypeOptionsMasks.New_Current_User

        AllUsersKey = HKLM_SW_DRAMENEX
        ' The default -1 is returned when the key or value is missing, so any value of 0 or above
        ' marks an all-users install.
        InstallType = CInt(MyRegistryGetValue(AllUsersKey, ALLUSERSINSTALL_S, -1))
        If InstallType >= 0 Then
            CurrentTypeOptions += TypeOptionsMasks.New_All_Users_32
        Else
            AllUsersKey = HKLM_SW_WOW64_DRAMENEX
            InstallType = CInt(MyRegistryGetValue(AllUsersKey, ALLUSERSINSTALL_S, -1))
            If InstallType >= 0 Then
                CurrentTypeOptions += TypeOptionsMasks.New_All_Users_64
            Else
                ' An empty key means no all-users location exists; InstallType stays -1, which
                ' blocks the all-users choice below.
                AllUsersKey = ""
            End If
        End If


        'check VB legacy
        'key not in HKCU
        'OR
        'key in HKCU
        '   AND
        '       key not in HKLM or has incorrect value
        '   AND
        '       key in AllUsersKey
        'thus
        If GetValueOfKey(HKCU_SW_VB_TECHWINGPS & "\" & FILESGROUP_S, DATAFILEDIR_S, "") Is Nothing Then
            ' GetValueOfKey gives Nothing when the current user's Misc key does not exist, and -1
            ' when the key exists without the value. Both Nothing and a stored 1 select all users,
            ' but only if an all-users install was found.
            temp = GetValueOfKey(HKCU_SW_DRAMENEX & "\" & MISCGROUP_S, ALLUSERS_S, -1)
            'if all users, and admin rights existed when installing, then...
            If (temp Is Nothing OrElse (temp = 1)) And (InstallType >= 0) Then
                ' Set before LoadOptions, which uses options.AllUsers to pick the default folder
                ' base through GetDefaultPath; SaveOptions uses it to pick the key to write.
                CurrentOptions.AllUsers = True
                'get the options
                LoadOptions(LoadOptionsMode.AllUsers, CurrentOptions, True)

            Else
                ' Also reached whenever InstallType is -1, whatever the stored value says. Either
                ' way, the SaveOptions call that follows writes the AllUsers flag and the Files
                ' group, recording the folder defaults LoadOptions filled in.
                CurrentOptions.AllUsers = False
                'get the options
                LoadOptions(LoadOptionsMode.CurrentUser, CurrentOptions, True)
            End If

            'save the options
            SaveOptions(SaveOptionsMasks.AllUsers Or SaveOptionsMasks.Files)

        Else
            'otherwise, VB key is in HKCU
            'InstallType = -1:     user install
            'InstallType = 0:      user install
            'InstallType = 1:      all users 32 or 64 bit install or upgrade at any time
            CurrentOptions.AllUsers = CBool(IIf(InstallType = -1, False, InstallType = 1))
            'get the options
            LoadOptions(LoadOptionsMode.LegacyVB, CurrentOptions, True)
            'save the options
            SaveOptions(SaveOptionsMasks.All)

            'delete VB key after restoring options
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\VB and VBA Program Settings\Tellano DrameNex")


        End If



        '----------------------------------------------------------------------------------
        PmComDefaultDirKey = HKLM_SW_PMCOM
        ' GetValueOfKey returns Nothing only when the key itself is missing. A present key without
        ' DefaultDir yields "" and is accepted, so the fallback depends on which key exists, not
        ' on whether it holds the value.
        If GetValueOfKey(PmComDefaultDirKey, PMCOMDEFAULTDIR_S, "") Is Nothing Then
            PmComDefaultDirKey = HKLM_SW_WOW64_PMCOM
            If GetValueOfKey(PmComDefaultDirKey, PMCOMDEFAULTDIR_S, "") Is Nothing Then
                PmComDefaultDirKey = ""
            End If
        End If
        '----------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Fills options from the location chosen by mode, one group after another, substituting
    ''' defaults for missing values. Because options is ByRef, the caller's structure, usually
    ''' CurrentOptions, is updated in place. offerpmac allows a Yes/No prompt that can fill empty
    ''' folder settings from Form1a. The result depends on options.AllUsers already being set, and
    ''' on InstallType and AllUsersKey from InitialiseOptions.
    ''' </summary>
    Friend Sub LoadOptions(ByVal mode As LoadOptionsMode, ByRef options As OptionsStruct, ByVal offerpmac As Boolean)

        Dim key As String = ""
        Dim subkey As String
        Dim value As String

        ' Mode AllUsers relies on AllUsersKey having been set by InitialiseOptions.
        Select Case mode
            Case LoadOptionsMode.CurrentUser
                key = HKCU_SW_DRAMENEX
            Case LoadOptionsMode.AllUsers
                key = AllUsersKey
            Case LoadOptionsMode.LegacyVB
                key = HKCU_SW_VB_TECHWINGPS
        End Select


        '------------------------------
        'MISC
        '------------------------------
        subkey = key & "\" & MISCGROUP_S

        'always read into string
        value = CStr(MyRegistryGetValue(subkey, CLOCKSETTING_S, "Local"))
        ' Maps the text "Local" to -100; otherwise Val takes the leading number, so "60" gives 60
        ' and non-numeric text gives 0.
        options.ClockSetting = CShort(IIf(value = "Local", -100, Val(value)))
        options.ShowMapURL = CStr(MyRegistryGetValue(subkey, SHOWMAPURL_S, DEFAULTSHOWMAPURL_S))
        ' Booleans are stored as the text True or False written by CStr in SaveOptions, so only an
        ' exact "True" counts.
        options.RawDisplayMode = (MyRegistryGetValue(subkey, RAWDISPLAYMODE_S, "False") = "True")
        options.ReservoirFullScale = CStr(MyRegistryGetValue(subkey, RESERVOIRFULLSCALE_S, "1.000 bar"))
        ' The default is three comma-separated groups of four slash-separated values.
        options.CSOAlarmThresholds = CStr(MyRegistryGetValue(subkey, CSOALARMTHRESHOLDS_S, "65/75/90/100,75/85/90/100,85/90/95/100"))

        value = CStr(MyRegistryGetValue(subkey, OPTIONS1_S, ""))
        ' With no combined hex value, the bit set is rebuilt from the older separate True/False
        ' values; Sound and EscQuit both "True" give 1 + 8 = 9.
        If value = "" Then
            options.OptionsList1 = 0
            If MyRegistryGetValue(subkey, SOUND_S, "") = "True" Then
                options.OptionsList1 += CULng(Options1.Sound)
            End If

            If MyRegistryGetValue(subkey, DIAGNOSTICS_S, "") = "True" Then
                options.OptionsList1 += CULng(Options1.DiagMenu)
            End If

            If MyRegistryGetValue(subkey, DEVELOP_S, "") = "True" Then
                options.OptionsList1 += CULng(Options1.SimuMenu)
            End If

            If MyRegistryGetValue(subkey, ESCQUIT_S, "") = "True" Then
                options.OptionsList1 += CULng(Options1.TermESC)
            End If

            If MyRegistryGetValue(subkey, CSOALARMS_S, "") = "True" Then
                options.OptionsList1 += CULng(Options1.CSOAlarms)
            End If

        Else

            ' Parses the upper-case hex that SaveOptions writes; "209" gives 521, which is Sound,
            ' TermESC and ShowConfigChanges.
            options.OptionsList1 = Convert.ToUInt64(value, 16)

        End If


        value = CStr(MyRegistryGetValue(subkey, OPTIONS2_S, ""))
        If value = "" Then
            ' With no stored value, every one of the low 63 bits starts set, and HWBuild (1) is
            ' removed unless Production is "True". The licence mask applied further down still
            ' decides which bits survive.
            options.OptionsList2 = &H7FFFFFFFFFFFFFFFUL
            If MyRegistryGetValue(subkey, PRODUCTION_S, "") <> "True" Then
                options.OptionsList2 -= CULng(Options2.HWBuild)
            End If

        Else

            options.OptionsList2 = Convert.ToUInt64(value, 16)

        End If

        '----------------------------------------------
        options.LicensedOptions = 0
        ' LicensedOptions was reset to 0 just above, so an empty, invalid or unmatched key leaves
        ' no licensed bits.
        options.LicenceKey = CStr(MyRegistryGetValue(subkey, LICENCEKEY_S, ""))
        'name change 1.36
        If (mode = LoadOptionsMode.CurrentUser) And (options.LicenceKey = "") And (InstallType >= 0) Then
            ' In current-user mode, when there is no key of its own and an all-users install was
            ' recorded, the key is read from the Misc group of the all-users location.
            options.LicenceKey = CStr(MyRegistryGetValue(AllUsersKey & "\Misc", LICENCEKEY_S, ""))
        End If

        If options.LicenceKey.Length > 0 Then
            ' An invalid key does nothing here; a valid key for another machine shows the message
            ' and leaves LicensedOptions at 0.
            Dim l As LicenceKeyInfo = GetLicenceKeyInfo(options.LicenceKey)
            If l.Valid Then
                If l.MACAddressMatch Then
                    ' Only a valid key with a matching MAC reaches this. The bits are then ANDed
                    ' into OptionsList2 below: a stored FFF with licensed 300 leaves 300, that is
                    ' CreateReguloKey and ReguloOptions.
                    options.LicensedOptions = l.Options
                Else
                    MsgBox("Licence Key detected but does not match this PC." & vbCrLf _
                           & "Key is for MAC address " & MACToText(l.MACAddress) & "." & vbCrLf _
                           & "All licensed functions are disabled.", vbExclamation + vbOKOnly)
                End If
            End If
        End If

        '----------------------------------------------
        options.OptionsList2 = (options.OptionsList2 And options.LicensedOptions)
        '----------------------------------------------

        'comms
        subkey = key & "\" & COMMSGROUP_S

        ' An empty stored port is treated the same as a missing one.
        options.PortName = CStr(MyRegistryGetValue(subkey, COMMPORT_S, "None"))
        'setting added 1.24
        If options.PortName = "" Then
            options.PortName = "None"
        End If

        ' DWord values come back as Integer, which CInt passes through; the defaults are 1200,
        ' 9600 and 4800.
        options.InitialCommsRate = CInt(MyRegistryGetValue(subkey, INITIALCOMMSRATE_S, 1200))
        options.HighC4CommsRate = CInt(MyRegistryGetValue(subkey, HIGHC4COMMSRATE_S, 9600))
        options.HighN4CommsRate = CInt(MyRegistryGetValue(subkey, HIGHN4COMMSRATE_S, 4800))
        options.UseHighRateForEMIP = MyRegistryGetValue(subkey, USEHIGHRATEFOREMIP_S, "True") = "True"
        options.AutoDetect = MyRegistryGetValue(subkey, AUTODETECT_S, "False") = "True"
        options.CommsTimeout = CInt(MyRegistryGetValue(subkey, COMMSTIMEOUT_S, 5))

        'added 1.35
        options.DefaultPLMN = CStr(MyRegistryGetValue(subkey, DEFAULTPLMN_S, ""))

        options.WiFiDeviceName = CStr(MyRegistryGetValue(subkey, WIFIDEVICENAME_S, ""))
        ' The stored adapter name is kept only if an adapter with exactly that description exists.
        ' Otherwise the name becomes the description of the last adapter whose upper-cased
        ' description contains WIRELESS or WI-FI, or "" if there is none.
        Dim matchonname As Boolean = False
        Dim matchonword As String = ""

        For Each device As NetworkInterface In _
            System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces

            ' Exiting on the exact match stops the word search below from overriding it.
            If device.Description = options.WiFiDeviceName Then
                matchonname = True
                Exit For
            End If

            Dim udevice As String = UCase(device.Description)
            If udevice.Contains("WIRELESS") Or udevice.Contains("WI-FI") Then
                matchonword = device.Description
            End If
        Next

        ' The replacement is not saved here; it is written only when SaveOptions gets the Comms
        ' mask bit.
        If Not matchonname Then
            options.WiFiDeviceName = matchonword
        End If

        'files
        subkey = key & "\" & FILESGROUP_S

        options.DataFileDir = CStr(MyRegistryGetValue(subkey, DATAFILEDIR_S, ""))
        options.DataFileNaming = CShort(MyRegistryGetValue(subkey, DATAFILENAMING_S, 0))
        options.DataFileFormat = CShort(MyRegistryGetValue(subkey, DATAFILEFORMAT_S, 1))
        options.LoggerFileDir = CStr(MyRegistryGetValue(subkey, LOGGERFILEDIR_S, ""))
        options.ConfigFileDir = CStr(MyRegistryGetValue(subkey, CONFIGFILEDIR_S, ""))

        options.GraphProgramFile = CStr(MyRegistryGetValue(subkey, GRAPHPROGRAMDIR_S, ""))
        If options.GraphProgramFile = "" Then
            ' An empty stored path is replaced by the result of GetLocalGraphPathAndFile on every
            ' load.
            options.GraphProgramFile = GetLocalGraphPathAndFile()
        End If
        ' The default Internal is passed as the enum value and converted back through CInt.
        options.GraphFileChoice = CType(CInt(MyRegistryGetValue(subkey, GRAPHFILECHOICE_S, GraphFileChoiceType.Internal)), GraphFileChoiceType)
        ' Prompts only when offered and at least one of the three folders is empty while Form1a
        ' has a matching non-empty folder. And and Or evaluate all operands, which only costs a
        ' few string comparisons here.
        If offerpmac And _
            (((options.DataFileDir = "") And (Form1a.PMACDataDir <> "")) Or _
             ((options.LoggerFileDir = "") And (Form1a.PMACLoggersDir <> "")) Or _
             ((options.ConfigFileDir = "") And (Form1a.PMACConfigDir <> ""))) Then
            If MsgBox("Tellano " & PMACTypeToString(Form1a.PMACType) & " software detected on this computer." & vbCrLf _
                & vbCrLf _
                & "Would you like the directories for Data, Logger and Configuration files that are currently undefined to be automatically set to the relevant " _
                & PMACTypeToString(Form1a.PMACType) & " directories?" & vbCrLf _
                & vbCrLf _
                & "Use Tools > Options > Files to review directory settings.", vbQuestion + vbYesNo) = vbYes Then
                ' Only folders that are still empty are filled; folders the user already set are
                ' kept.
                If (options.DataFileDir = "") Then
                    options.DataFileDir = Form1a.PMACDataDir
                End If
                If (options.LoggerFileDir = "") Then
                    options.LoggerFileDir = Form1a.PMACLoggersDir
                End If
                If (options.ConfigFileDir = "") Then
                    options.ConfigFileDir = Form1a.PMACConfigDir
                End If
            End If
        End If

        Dim defaultpath As String
        ' The base folder for defaults depends on options.AllUsers, so that flag must be set
        ' before this call.
        defaultpath = CStr(GetDefaultPath(options.AllUsers))

        ' Folders still empty after the prompt get defaults under that base; for example, the
        ' configuration folder becomes the base plus "Config".
        If options.DataFileDir = "" Then
            options.DataFileDir = CStr(System.IO.Path.Combine(defaultpath, DEFAULTDATADIR))
        End If

        If options.LoggerFileDir = "" Then
            options.LoggerFileDir = CStr(System.IO.Path.Combine(defaultpath, DEFAULTDATADIR))
        End If

        If options.ConfigFileDir = "" Then
            options.ConfigFileDir = CStr(System.IO.Path.Combine(defaultpath, DEFAULTCONFIGDIR))
        End If

        ' The firmware, DWL, logger info and exceptions folders are read after the prompt and
        ' never offered from Form1a; each falls back to its own subfolder of the base.
        options.FirmwareFileDir = CStr(MyRegistryGetValue(subkey, FIRMWAREFILEDIR_S, ""))
        If options.FirmwareFileDir = "" Then
            options.FirmwareFileDir = CStr(System.IO.Path.Combine(defaultpath, DEFAULTFIRMWAREDIR))
        End If

        'added 1.40
        options.DWLFileDir = CStr(MyRegistryGetValue(subkey, DWLFILEDIR_S, ""))
        If options.DWLFileDir = "" Then
            options.DWLFileDir = CStr(System.IO.Path.Combine(defaultpath, DEFAULTDWLDIR))
        End If

        'added 1.34
        options.LoggerInfoFileDir = CStr(MyRegistryGetValue(subkey, LOGGERINFOFILEDIR_S, ""))
        If options.LoggerInfoFileDir = "" Then
            options.LoggerInfoFileDir = CStr(System.IO.Path.Combine(defaultpath, DEFAULTLOGGERINFODIR))
        End If


        'added 1.33
        options.ExceptionsFileDir = CStr(MyRegistryGetValue(subkey, EXCEPTIONSFILEDIR_S, ""))
        If options.ExceptionsFileDir = "" Then
            options.ExceptionsFileDir = CStr(System.IO.Path.Combine(defaultpath, DEFAULTEXCEPTIONSDIR))
        End If

        'fn keys
        subkey = key & "\" & FNKEYSGROUP_S
        ' Here the loop counter is the key number on page 1. The old Ctrl-Fn value is read first
        ' and then used as the default for Page1-Ctrl-Fn, so the newer name wins whenever it
        ' exists.
        For page As Integer = 1 To 10
            options.FnKeyString(0, page - 1) = CStr(MyRegistryGetValue(subkey, CTRLF_S & page, ""))
            options.FnKeyString(0, page - 1) = CStr(MyRegistryGetValue(subkey, "Page1-Ctrl-F" & page, options.FnKeyString(0, page - 1)))
        Next

        ' Pages 2 to 10 exist only under the PageN-Ctrl-FM names; missing values give empty
        ' strings.
        For vpage As Integer = 2 To 10
            value = PAGE_S & vpage & "-" & CTRLF_S
            For page As Integer = 1 To 10
                options.FnKeyString(vpage - 1, page - 1) = CStr(MyRegistryGetValue(subkey, value & page, ""))
            Next
        Next

        For page As Integer = 1 To 10
            options.FnKeyPageName(page - 1) = CStr(MyRegistryGetValue(subkey, PAGE_S & page, "Page " & page))
        Next

        ' Stored one-based and held zero-based: "3" gives index 2.
        options.FnKeyCurrentPageIndex = CShort(CInt(MyRegistryGetValue(subkey, CURRENTPAGE_S, "1")) - 1)

        'simulator
        subkey = key & "\" & SIMULATORGROUP_S
        options.SimuCommsRate = CInt(MyRegistryGetValue(subkey, SIMUCOMMSRATE_S, 1200))
        options.SimuVersion = CStr(MyRegistryGetValue(subkey, SIMUVERSION_S, "C401"))
        ' Enum values are stored as DWords and passed through CByte, so stored numbers must lie
        ' between 0 and 255.
        options.SimuExpansion = CType(CByte(MyRegistryGetValue(subkey, SIMUEXPANSION_S, CByte(0))), Logger_C4_Protocol.C4S_EXP)
        options.SimuC4SMode = CByte(MyRegistryGetValue(subkey, SIMUC4SMODE_S, CByte(0)))
        options.SimuC4SPremiumFeatures = MyRegistryGetValue(subkey, SIMUC4SPREMIUMFEATURES_S, "False") = "True"
        options.SimuC4SChannel1 = CType(CByte(MyRegistryGetValue(subkey, SIMUC4SCHANNEL1_S, CByte(0))), Logger_C4_Protocol.ChanCfg)
        options.SimuC4STransducer1 = MyRegistryGetValue(subkey, SIMUC4SPRESSURE1_S, "False") = "True"
        options.SimuC4STransducer2 = MyRegistryGetValue(subkey, SIMUC4SPRESSURE2_S, "False") = "True"
        options.SimuMemorySize = CByte(MyRegistryGetValue(subkey, SIMUMEMORYSIZE_S, CByte(2)))
        options.SimuModemGPRS = MyRegistryGetValue(subkey, SIMUMODEMGPRS_S, "True") = "True"
        options.SimuModemWITS = MyRegistryGetValue(subkey, SIMUMODEMWITS_S, "False") = "True"
        options.SimuModemAlwaysOn = MyRegistryGetValue(subkey, SIMUMODEMALWAYSON_S, "False") = "True"

        ' Each LiveInputN record is event,state,frequency,voltage, plus a fifth shaft encoder
        ' field used only for the first record. The default "2,1,3,4,5" traces as event 2, state
        ' True (1 > 0), frequency 3, voltage 4 (the remaining "4,5" splits at position 2) and
        ' shaft encoder 5.
        For s As Integer = 0 To 7

            value = CStr(MyRegistryGetValue(subkey, SIMULIVEINPUT_S & (s + 1), "2,1,3,4,5"))

            ' InStr is one-based and returns 0 when no comma is found, so the first three fields
            ' must each be followed by a comma.
            Dim c As Short = CType(InStr(value, ","), Short)

            options.SimuControlEvent(s) = Val(Left(value, c - 1))
            value = Mid(value, c + 1)

            c = CShort(InStr(value, ","))
            options.SimuControlState(s) = Val(Left(value, c - 1)) > 0
            value = Mid(value, c + 1)

            c = CShort(InStr(value, ","))
            options.SimuControlFrequency(s) = CUShort(Val(Left(value, c - 1)))
            value = Mid(value, c + 1)

            c = CShort(InStr(value, ","))
            ' Records 2 to 8 are saved with four fields, so their voltage has no trailing comma. c
            ' is set one past the end so Left takes the whole remainder; "4" gives 4.
            If c = 0 Then c = CShort(value.Length + 1)
            options.SimuControlVoltage(s) = CUShort(Val(Left(value, c - 1)))
            If s = 0 Then
                ' Only the first record carries the shaft encoder value; for the others any fifth
                ' field is ignored.
                options.SimuControlShaftEnc = CInt(Val(Mid(value, c + 1)))
            End If

        Next

        'editcp
        subkey = key & "\" & EDITCPGROUP_S

        'added 1.28
        With EditCP_Parent.GetDefaultEditCPColours
            ' Colours are stored as signed DWords from ToArgb and restored with FromArgb, so
            ' opaque red is -65536; each default comes from GetDefaultEditCPColours.
            options.EditCPcolours.CurrentProfile = Color.FromArgb(CInt(MyRegistryGetValue(subkey, PROFILECOL_S, .CurrentProfile.ToArgb)))
            options.EditCPcolours.OriginalProfile = Color.FromArgb(CInt(MyRegistryGetValue(subkey, ORIGPROFILECOL_S, .OriginalProfile.ToArgb)))
            options.EditCPcolours.VmaxVmin = Color.FromArgb(CInt(MyRegistryGetValue(subkey, PRVMAXMINCOL_S, .VmaxVmin.ToArgb)))
            options.EditCPcolours.FmaxFmin = Color.FromArgb(CInt(MyRegistryGetValue(subkey, FMAXFMINCOL_S, .FmaxFmin.ToArgb)))
            options.EditCPcolours.PmaxPmin = Color.FromArgb(CInt(MyRegistryGetValue(subkey, PMAXPMINCOL_S, .PmaxPmin.ToArgb)))
            options.EditCPcolours.OverlayData = Color.FromArgb(CInt(MyRegistryGetValue(subkey, OVERLAYDATACOL_S, .OverlayData.ToArgb)))
            options.EditCPcolours.LiveOutlet = Color.FromArgb(CInt(MyRegistryGetValue(subkey, LIVEOUTLETCOL_S, .LiveOutlet.ToArgb)))
            options.EditCPcolours.InsetRegions = Color.FromArgb(CInt(MyRegistryGetValue(subkey, INSETREGIONCOL_S, .InsetRegions.ToArgb)))
        End With

        'editcp flow
        options.FlowPulse = CStr(MyRegistryGetValue(subkey, FCPPULSE_S, "0.1 cum"))
        ' The flow settings share the EditCP subkey with the colours.
        options.FlowTimeUnit = CStr(MyRegistryGetValue(subkey, FCPTIMEUNIT_S, "/h"))

    End Sub

    ''' <summary>
    ''' Registry.GetValue as on Windows: Nothing when the key is missing. Mono returns the default
    ''' then, which sent InitialiseOptions into the legacy branch.
    ''' </summary>
    Private Function GetValueOfKey(ByVal keyname As String, ByVal valuename As String, ByVal defaultvalue As Object) As Object
        ' Names starting with the machine hive are opened there and every other name under the
        ' current user, so only these two hives are supported. The part after the first backslash
        ' is the subkey path.
        Dim hive As RegistryKey = If(keyname.StartsWith("HKEY_LOCAL_MACHINE"), Registry.LocalMachine, Registry.CurrentUser)
        Using key As RegistryKey = hive.OpenSubKey(keyname.Substring(keyname.IndexOf("\"c) + 1))
            ' Using closes the handle. Only the key's existence matters here; the value itself is
            ' then read through Registry.GetValue.
            If key Is Nothing Then Return Nothing
        End Using
        Return Registry.GetValue(keyname, valuename, defaultvalue)
    End Function

    Friend Function MyRegistryGetValue(ByVal keyname As String, ByVal valuename As String, ByVal defaultvalue As Object) As Object
        Dim rtn As Object
        ' Registry.GetValue returns Nothing when the key is absent and defaultvalue when only the
        ' value is absent; both cases end with defaultvalue here.
        rtn = Registry.GetValue(keyname, valuename, defaultvalue)
        If rtn Is Nothing Then
            rtn = defaultvalue
        End If
        ' The stored type is kept: strings come back as String and DWords as Integer, hence the
        ' conversion at every call.
        Return rtn
    End Function

    ''' <summary>
    ''' Writes CurrentOptions, never a passed-in structure, to the location its AllUsers flag
    ''' selects, one group per set mask bit. The Misc bit also writes Options1. ReservoirFullScale,
    ''' CSOAlarmThresholds, OptionsList2 and LicenceKey each need their own bit, although they share
    ''' the Misc subkey.
    ''' </summary>
    Friend Sub SaveOptions(ByVal masks As SaveOptionsMasks)
        Dim key As String
        Dim subkey As String
        Dim separator As String
        Dim value As String

        ' AllUsersKey is non-empty whenever AllUsers is true, because InitialiseOptions sets
        ' AllUsers only when InstallType is 0 or more.
        key = CStr(IIf(CurrentOptions.AllUsers, AllUsersKey, HKCU_SW_DRAMENEX))
        subkey = key & "\" & MISCGROUP_S

        If (masks And SaveOptionsMasks.AllUsers) > 0 Then
            ' Written as a DWord 1 or 0, which InitialiseOptions reads back from the current
            ' user's Misc key on the next start.
            Registry.SetValue(subkey, ALLUSERS_S, IIf(CurrentOptions.AllUsers, 1, 0), RegistryValueKind.DWord)
            'added 1.28
            'this part needed for mass deployment 
            'so that if all users is installed, then the uninstall link is always added to Software Uninstall (use of RegistryValueKind.DWord needed)

            If CurrentOptions.AllUsers Then
                separator = HKCU_SW_DRAMENEX & "\" & MISCGROUP_S
                ' Only an explicit 0 in the current user's key is turned into 1, so that stored
                ' value cannot send InitialiseOptions to the per-user location later. A missing
                ' value reads as -1 and is left alone.
                If MyRegistryGetValue(separator, ALLUSERS_S, -1) = 0 Then
                    Registry.SetValue(separator, ALLUSERS_S, 1, RegistryValueKind.DWord)
                End If
            End If

        End If

        If (masks And SaveOptionsMasks.Misc) > 0 Then
            ' Writes the -100 sentinel back as "Local", the inverse of the mapping in LoadOptions.
            Registry.SetValue(subkey, CLOCKSETTING_S, IIf(CurrentOptions.ClockSetting = -100, "Local", CStr(CurrentOptions.ClockSetting)))
            Registry.SetValue(subkey, SHOWMAPURL_S, CurrentOptions.ShowMapURL)
            Registry.SetValue(subkey, RAWDISPLAYMODE_S, CStr(CurrentOptions.RawDisplayMode))
            Registry.SetValue(subkey, OPTIONS1_S, Hex(CurrentOptions.OptionsList1))
        End If

        If (masks And SaveOptionsMasks.OptionsList2) > 0 Then
            ' Unlicensed bits are written as set, so hiding a bit for lack of a licence is never
            ' saved as turning it off. If a later key grants that bit, it comes back enabled.
            ' OptionsList2 0 with LicensedOptions 0 saves FFFFFFFFFFFFFFFF.
            Registry.SetValue(subkey, OPTIONS2_S, Hex(CurrentOptions.OptionsList2 Or Not CurrentOptions.LicensedOptions))
        End If

        If (masks And SaveOptionsMasks.CSOAlarmThresholds) > 0 Then
            Registry.SetValue(subkey, CSOALARMTHRESHOLDS_S, CurrentOptions.CSOAlarmThresholds)
        End If

        If (masks And SaveOptionsMasks.ReservoirFullScale) > 0 Then
            Registry.SetValue(subkey, RESERVOIRFULLSCALE_S, CurrentOptions.ReservoirFullScale)
        End If

        If (masks And SaveOptionsMasks.LicenceKey) > 0 Then
            Registry.SetValue(subkey, LICENCEKEY_S, CurrentOptions.LicenceKey)
        End If

        If (masks And SaveOptionsMasks.Comms) > 0 Then
            subkey = key & "\" & COMMSGROUP_S

            Registry.SetValue(subkey, COMMPORT_S, CurrentOptions.PortName)
            ' Numbers use RegistryValueKind.DWord so LoadOptions gets them back as Integer, while
            ' booleans are saved as "True" or "False" text by CStr.
            Registry.SetValue(subkey, INITIALCOMMSRATE_S, CurrentOptions.InitialCommsRate, RegistryValueKind.DWord)
            Registry.SetValue(subkey, HIGHC4COMMSRATE_S, CurrentOptions.HighC4CommsRate, RegistryValueKind.DWord)
            Registry.SetValue(subkey, HIGHN4COMMSRATE_S, CurrentOptions.HighN4CommsRate, RegistryValueKind.DWord)
            Registry.SetValue(subkey, USEHIGHRATEFOREMIP_S, CStr(CurrentOptions.UseHighRateForEMIP))
            Registry.SetValue(subkey, AUTODETECT_S, CStr(CurrentOptions.AutoDetect))
            Registry.SetValue(subkey, COMMSTIMEOUT_S, CurrentOptions.CommsTimeout, RegistryValueKind.DWord)
            Registry.SetValue(subkey, WIFIDEVICENAME_S, CurrentOptions.WiFiDeviceName)
            'added 1.35
            Registry.SetValue(subkey, DEFAULTPLMN_S, CurrentOptions.DefaultPLMN)
        End If

        If (masks And SaveOptionsMasks.Files) > 0 Then
            subkey = key & "\" & FILESGROUP_S

            Registry.SetValue(subkey, DATAFILEDIR_S, CurrentOptions.DataFileDir)
            Registry.SetValue(subkey, DATAFILENAMING_S, CurrentOptions.DataFileNaming, RegistryValueKind.DWord)
            Registry.SetValue(subkey, DATAFILEFORMAT_S, CurrentOptions.DataFileFormat, RegistryValueKind.DWord)
            Registry.SetValue(subkey, LOGGERFILEDIR_S, CurrentOptions.LoggerFileDir)
            Registry.SetValue(subkey, CONFIGFILEDIR_S, CurrentOptions.ConfigFileDir)
            Registry.SetValue(subkey, FIRMWAREFILEDIR_S, CurrentOptions.FirmwareFileDir)
            Registry.SetValue(subkey, GRAPHPROGRAMDIR_S, CurrentOptions.GraphProgramFile)
            Registry.SetValue(subkey, GRAPHFILECHOICE_S, CurrentOptions.GraphFileChoice, RegistryValueKind.DWord)
            'added 1.34
            Registry.SetValue(subkey, LOGGERINFOFILEDIR_S, CurrentOptions.LoggerInfoFileDir)
            'added 1.33
            Registry.SetValue(subkey, EXCEPTIONSFILEDIR_S, CurrentOptions.ExceptionsFileDir)
            'added 1.40
            Registry.SetValue(subkey, DWLFILEDIR_S, CurrentOptions.DWLFileDir)
        End If

        If (masks And SaveOptionsMasks.FnKeys) > 0 Then
            subkey = key & "\" & FNKEYSGROUP_S

            ' Writes every page, including page 1, under the PageN-Ctrl-FM names, so after one
            ' save the page 1 keys no longer depend on the old Ctrl-Fn names.
            For page As Integer = 1 To 10
                separator = PAGE_S & page
                Registry.SetValue(subkey, separator, CurrentOptions.FnKeyPageName(page - 1))
                separator = separator & "-" & CTRLF_S
                For index As Integer = 1 To 10
                    Registry.SetValue(subkey, separator & index, CurrentOptions.FnKeyString(page - 1, index - 1))
                Next
            Next
            ' Converted back to the one-based text that LoadOptions subtracts 1 from.
            Registry.SetValue(subkey, CURRENTPAGE_S, CStr(CurrentOptions.FnKeyCurrentPageIndex + 1))
        End If

        ' Set outside both checks because the Simulator and SimulatorControl groups share this
        ' subkey.
        subkey = key & "\" & SIMULATORGROUP_S

        If (masks And SaveOptionsMasks.Simulator) > 0 Then
            Registry.SetValue(subkey, SIMUCOMMSRATE_S, CurrentOptions.SimuCommsRate, RegistryValueKind.DWord)
            Registry.SetValue(subkey, SIMUVERSION_S, CurrentOptions.SimuVersion)
            Registry.SetValue(subkey, SIMUEXPANSION_S, CurrentOptions.SimuExpansion, RegistryValueKind.DWord)
            Registry.SetValue(subkey, SIMUC4SMODE_S, CurrentOptions.SimuC4SMode, RegistryValueKind.DWord)
            Registry.SetValue(subkey, SIMUC4SPREMIUMFEATURES_S, CStr(CurrentOptions.SimuC4SPremiumFeatures))
            Registry.SetValue(subkey, SIMUC4SCHANNEL1_S, CurrentOptions.SimuC4SChannel1, RegistryValueKind.DWord)
            Registry.SetValue(subkey, SIMUC4SPRESSURE1_S, CStr(CurrentOptions.SimuC4STransducer1))
            Registry.SetValue(subkey, SIMUC4SPRESSURE2_S, CStr(CurrentOptions.SimuC4STransducer2))
            Registry.SetValue(subkey, SIMUMEMORYSIZE_S, CurrentOptions.SimuMemorySize, RegistryValueKind.DWord)
            Registry.SetValue(subkey, SIMUMODEMGPRS_S, CStr(CurrentOptions.SimuModemGPRS))
            Registry.SetValue(subkey, SIMUMODEMWITS_S, CStr(CurrentOptions.SimuModemWITS))
            'added 1.38
            Registry.SetValue(subkey, SIMUMODEMALWAYSON_S, CStr(CurrentOptions.SimuModemAlwaysOn))
        End If

        If (masks And SaveOptionsMasks.SimulatorControl) > 0 Then
            ' Builds the record LoadOptions parses: four comma-separated fields for every entry
            ' and a fifth, the shaft encoder, only for the first. Event 2, state True, frequency
            ' 3, voltage 4 and shaft 5 give "2,1,3,4,5".
            For n As Integer = 0 To 7
                value = CStr(CurrentOptions.SimuControlEvent(n))
                value += "," + IIf(CurrentOptions.SimuControlState(n), "1", "0")
                value = value + "," + CStr(CurrentOptions.SimuControlFrequency(n))
                value = value + "," + CStr(CurrentOptions.SimuControlVoltage(n))
                If n = 0 Then
                    value = value + "," + CStr(CurrentOptions.SimuControlShaftEnc)
                End If
                Registry.SetValue(subkey, SIMULIVEINPUT_S & (n + 1), value)
            Next
        End If

        'added 1.28
        If (masks And SaveOptionsMasks.EditCPColours) > 0 Then

            ' The same subkey as EDITCPGROUP_S names in LoadOptions.
            subkey = key & "\EditCP"

            Registry.SetValue(subkey, PROFILECOL_S, CurrentOptions.EditCPcolours.CurrentProfile.ToArgb, RegistryValueKind.DWord)
            Registry.SetValue(subkey, ORIGPROFILECOL_S, CurrentOptions.EditCPcolours.OriginalProfile.ToArgb, RegistryValueKind.DWord)
            Registry.SetValue(subkey, PRVMAXMINCOL_S, CurrentOptions.EditCPcolours.VmaxVmin.ToArgb, RegistryValueKind.DWord)
            Registry.SetValue(subkey, FMAXFMINCOL_S, CurrentOptions.EditCPcolours.FmaxFmin.ToArgb, RegistryValueKind.DWord)
            Registry.SetValue(subkey, PMAXPMINCOL_S, CurrentOptions.EditCPcolours.PmaxPmin.ToArgb, RegistryValueKind.DWord)
            Registry.SetValue(subkey, OVERLAYDATACOL_S, CurrentOptions.EditCPcolours.OverlayData.ToArgb, RegistryValueKind.DWord)
            Registry.SetValue(subkey, LIVEOUTLETCOL_S, CurrentOptions.EditCPcolours.LiveOutlet.ToArgb, RegistryValueKind.DWord)
            Registry.SetValue(subkey, INSETREGIONCOL_S, CurrentOptions.EditCPcolours.InsetRegions.ToArgb, RegistryValueKind.DWord)

        End If

        'edit cp flow
        If (masks And SaveOptionsMasks.EditCPFlowOptions) > 0 Then
            subkey = key & "\EditCP"
            Registry.SetValue(subkey, FCPPULSE_S, CurrentOptions.FlowPulse)
            Registry.SetValue(subkey, FCPTIMEUNIT_S, CurrentOptions.FlowTimeUnit)
        End If

    End Sub

    '------------------------------------------------------------------------------------------------
    Friend Function GetLicenceKeyInfo(ByRef keystring As String) As LicenceKeyInfo
        ' Expects a Base64 key made of a 256-byte RSA signature followed by the signed data, and
        ' verifies it with the embedded public key and SHA-256. The data is then unpacked: bit 0
        ' of byte 0 is the all-users flag, bytes 1 to 8 are the option bits and the rest is the
        ' MAC address. Any exception, such as bad Base64 or a buffer shorter than 256 bytes, is
        ' swallowed and leaves Valid False.
        Dim lkinfo As New LicenceKeyInfo With {.Valid = False}

        Try

            Dim buffer() As Byte = Convert.FromBase64String(keystring)

            Dim sig(255) As Byte
            ' A 2048-bit RSA signature is 256 bytes, which fixes the split point.
            Array.Copy(buffer, 0, sig, 0, 256)
            ' An upper bound of Length - 257 gives Length - 256 elements, which are all the bytes
            ' after the signature.
            Dim data(buffer.Length - 1 - 256) As Byte
            Array.Copy(buffer, 256, data, 0, data.Length)

            Dim rsa As New RSACryptoServiceProvider(2048)
            rsa.FromXmlString("<RSAKeyValue><Modulus>t1zgm3bGJgMAqfr2EXA2rOWa7QXyeFzGSW/f+b+gAfpTdH/Dwgt/QK6adtYBSMk6DFDaJyRqD36FRE757nwZNoFU1j5ZYgDGDKsdAp4k+w0LGjoLr5a7gHzdBIHydRl3YROQSPuoJAfUU7ruV9CGwygCG0zNQ/7Dt2n8d2vxg0FBOr0ACanSjgAqsT4PuXRpuEgxVykVVOb8xAlogt1idMmcgbnvb3zrzPgsbeMiWRWsuSpxV5zhcgbd1icEvJiDyG1W5F+m7DSz9JXXUt9x8N1KLF+4NMIVxiCVhbZorh9bUsShNAz9OuG6UWoJixM3EQNZFD2QrSufzfsSUUnUUQ==</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>")

            If rsa.VerifyData(data, CryptoConfig.MapNameToOID("SHA256"), sig) Then

                lkinfo.Valid = True

                lkinfo.AllUsers = (data(0) And 1) > 0
                ' BitConverter reads the eight bytes starting at offset 1 in the machine's byte
                ' order.
                lkinfo.Options = BitConverter.ToUInt64(data, 1)

                'get MAC address from licence key
                ReDim lkinfo.MACAddress(data.Length - 1 - 1 - 8)
                ' The MAC array was sized to Length - 9 elements, everything after the flag byte
                ' and the eight option bytes. A 6-byte MAC therefore needs 15 data bytes and a
                ' 271-byte decoded key.
                Array.Copy(data, 8 + 1, lkinfo.MACAddress, 0, lkinfo.MACAddress.Length)
                'compare MAC address from licence key with those of installed NICs
                lkinfo.MACAddressMatch = False
                ' Loopback and tunnel adapters, and those whose description contains the literal
                ' below, are skipped. An adapter matches only with the same address length and
                ' every byte equal.
                For Each netIface As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
                    If (netIface.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback) And _
                        (netIface.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Tunnel) And _
                        Not netIface.Description.Contains("Microsoft") Then
                        Dim theMac() As Byte = netIface.GetPhysicalAddress.GetAddressBytes()
                        ' The flag is reset for each candidate of equal length and cleared on any
                        ' differing byte. The loop stops at the first full match, so the flag ends
                        ' True only if some adapter matched.
                        If (theMac.Length = lkinfo.MACAddress.Length) Then
                            lkinfo.MACAddressMatch = True
                            For x As Integer = 0 To theMac.Length - 1
                                If Not (theMac(x) = lkinfo.MACAddress(x)) Then
                                    lkinfo.MACAddressMatch = False
                                End If
                            Next x
                            If lkinfo.MACAddressMatch Then Exit For
                        End If
                    End If
                Next

            End If
        Catch ex As Exception
        End Try

        Return lkinfo
    End Function

    ''' <summary>
    ''' Formats bytes as upper-case two-digit hex joined by colons, so bytes 00 1A 2B give
    ''' "00:1A:2B". The buffer must hold at least one byte, because the trailing colon is removed
    ''' with Length - 1.
    ''' </summary>
    Friend Function MACToText(ByRef buffer() As Byte) As String
        Dim txt As String = ""
        For index As Integer = 0 To buffer.Length - 1
            txt = txt & buffer(index).ToString("X2") & ":"
        Next
        txt = Strings.Left(txt, txt.Length - 1)
        Return txt
    End Function

End Module
