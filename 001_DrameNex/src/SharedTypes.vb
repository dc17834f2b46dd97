''' <summary>
''' Scaling of one channel, filled from the notepad (C4) or the channel tables (N4) and used to
''' turn raw readings into engineering units (Logger_C4_Protocol.ParseScale, ScaledValue).
''' </summary>
Friend Structure ScalingStruct
    Friend ChannelType As ChType
    Friend IsRate As Boolean
    Friend IsPulse As Boolean
    Friend IsLogged As Boolean
    Friend LiveInput As Boolean
    Friend IsVoltage As Boolean
    Friend OutputOffsetEditable As Boolean
    Friend OutputRange As Double
    Friend OutputOffset As Double
    Friend InputRange As Double
    Friend InputOffset As Double
    Friend MaxFormatValue As Double
    Friend TimeUnitFactor As Double
    Friend TableRange As Double
    Friend Decimals As Short
    Friend MinimumDecimals As Short
    Friend LeadingZeros As Short
    Friend SingleDigitIndexMultiplier As Short
    Friend BlankDigits As Short
    Friend IndexDigits As Short
    Friend RateDecimals As Short
    Friend Format As String
    Friend OverrangeFormat As String
    Friend RateFormat As String
    Friend Unit As String
    Friend TableUnit As String
    Friend TimeUnit As String
    Friend StateHigh As String
    Friend StateLow As String

    ''' <summary>Unit of a rate, e.g. "cum/hour".</summary>
    Friend ReadOnly Property RateUnit As String
        Get
            Return Unit & "/" & TimeUnit
        End Get
    End Property

    ''' <summary>The unit a scaled value is shown in: the rate unit for rate channels.</summary>
    Friend ReadOnly Property MeasurementUnit As String
        Get
            If IsRate Then Return RateUnit
            Return Unit
        End Get
    End Property
End Structure
