Partial Module Subroutines

    Friend Enum ModemMake
        Unknown = 0
        SierraWireless = 1
        Telit = 2
    End Enum

    ''' <summary>Values are the HWCFG_GSMModem codes (Logger_C4_Protocol.vb).</summary>
    Friend Enum DEVCODES As Byte
        VzwSL6087 = 1
        VzwSL8080 = 2
        VzwSL8081 = 3
        VzwSL8082 = 4
        VzwSL8083 = 5
        VzwSL8084 = 6
        VzwSL8085 = 7
        Le910eu1 = 32
        Le910B1eu = 33
        Gl910 = 40
        UE910GL = 41
        UE910euR = 42
        UE910euD = 43
        UE910eu = 44
        ME910_C1E1 = 48
        ME910_C1E2 = 49
        ME910_C1NV = 50
        ME910_C1NA = 51
        ME910_C1K1 = 53
        ME910_C1J1 = 54
        ME910_C1AU = 55
        ME910_C1WW = 56
        NE910C1E1 = 57
        ME910G1WW = 58
        ME910G1W1 = 59
        ME310G1WW = 60
        ME310G1W1 = 61
        PlsQ24 = 65
        PlsQ24PL = 66
    End Enum

    Friend Structure ModemError
        Dim Number As Integer
        Dim Description As String
        Dim Help As String
    End Structure

    ''' <summary>+CREG/+CGREG &lt;stat&gt; (3GPP 27.007), plus sentinels the modem never sends.</summary>
    Friend Enum RegState
        NotSearching = 0
        Home = 1
        Searching = 2
        Denied = 3
        Unknown = 4
        Roaming = 5
        NoRegistration = -1
        Initialise = -2
        NotSupported = -3
    End Enum

    ''' <summary>+COPS &lt;AcT&gt; (3GPP 27.007; 8 = LTE Cat M1 and 9 = NB-IoT as on Telit).</summary>
    Friend Enum AccessTechnology
        Unknown = -1
        _2G = 0
        _3G = 2
        _4G_Cat1 = 7
        _4G_M = 8
        _4G_NB = 9
    End Enum

    Friend Structure APN
        Dim Server As String
        Dim Username As String
        Dim Password As String
        Dim Valid As Boolean
        Sub New(ByVal server As String, ByVal username As String, ByVal password As String)
            Me.Server = server
            Me.Username = username
            Me.Password = password
            Valid = True
        End Sub
    End Structure

    Friend Structure Network
        Dim Prefix As String        ' MCC + MNC
        Dim Name As String
        Dim Country As String
        Dim _APN As APN
        Function LongNameAndCountry() As String
            If Name = "" Then Return ""
            Return Name & " (" & Country & ")"
        End Function
    End Structure

    Friend Structure SIMIssuer
        Dim Prefix As String        ' leading ICCID digits
        Dim Name As String
        Dim Country As String
        Dim _APN As APN
        Function LongNameAndCountry() As String
            If Name = "" Then Return Country
            Return Name & " (" & Country & ")"
        End Function
    End Structure

End Module
