''' <summary>
''' Index tab "Edit format": the number of index digits shown and the decimal places of one
''' channel's index. The caller passes the channel's scaling in ScaleInfo and, on OK, rebuilds
''' the notepad output range from ScaleInfo.OutputRange, Decimals, MinimumDecimals,
''' IndexDigits and Unit.
''' </summary>
Public Class FormatIndexForm

    Friend ScaleInfo As ScalingStruct

    Private Loaded As Boolean

    Private Sub FormatIndexForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MeasurandLabel.Text = "Index of " & CStr(ScaleInfo.OutputRange) & " " & ScaleInfo.Unit & " per count"
        ' Decimals below those of the scale itself cannot be shown.
        DecimalsNUD.Minimum = ScaleInfo.MinimumDecimals
        DecimalsNUD.Value = Math.Max(Math.Min(ScaleInfo.Decimals, CShort(DecimalsNUD.Maximum)), ScaleInfo.MinimumDecimals)
        IndexDigitsNUD.Value = Math.Max(Math.Min(ScaleInfo.IndexDigits, CShort(IndexDigitsNUD.Maximum)), CShort(IndexDigitsNUD.Minimum))
        Loaded = True
        ShowExample()
    End Sub

    ' Same layout as the Index tab: the rightmost digits of the 9-digit count, with the
    ' decimal point placed Decimals digits from the right.
    Private Sub ShowExample()
        If Not Loaded Then Exit Sub
        Dim digits As Integer = CInt(IndexDigitsNUD.Value)
        Dim decimals As Integer = CInt(DecimalsNUD.Value)
        If decimals >= digits Then
            ExampleLabel.Text = "Too many decimal places"
            OK_Button.Enabled = False
            Exit Sub
        End If
        OK_Button.Enabled = True
        Dim example As String = Strings.Right("123456789", digits)
        If decimals > 0 Then example = Strings.Left(example, digits - decimals) & "." & Strings.Right(example, decimals)
        ExampleLabel.Text = "Example: " & example & " " & ScaleInfo.Unit
    End Sub

    Private Sub NUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexDigitsNUD.ValueChanged, DecimalsNUD.ValueChanged
        ShowExample()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ScaleInfo.IndexDigits = CShort(IndexDigitsNUD.Value)
        ScaleInfo.Decimals = CShort(DecimalsNUD.Value)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
