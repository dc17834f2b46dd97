Imports System.Reflection

''' <summary>Lists the features of the attached C4 logger (CurrentFeatures_C4).</summary>
Partial Class FeaturesForm

    Private Sub FeaturesForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        With CurrentFeatures_C4
            ' Shows the three codes as 8-digit hex, with Code3 first.
            LoggerLabel.Text = .Name & " " & .Type & CStr(.Version) & "    Codes: " & .Code3.ToString("X8") & " " & .Code2.ToString("X8") & " " & .Code1.ToString("X8")
        End With
        FeaturesListView.Columns.Add("Feature", 280)
        FeaturesListView.Columns.Add("Available", 76)
        ' Every Boolean feature property, named as declared (a leading "_" dropped).
        Dim boxed As Object = CurrentFeatures_C4
        For Each prop As PropertyInfo In GetType(Features_C4).GetProperties()
            If prop.PropertyType Is GetType(Boolean) Then
                Dim available As Boolean = CBool(prop.GetValue(boxed, Nothing))
                Dim item As ListViewItem = FeaturesListView.Items.Add(prop.Name.TrimStart("_"c))
                item.SubItems.Add(If(available, "Yes", "No"))
                ' Features that are not available stay in the list but are drawn in the grey text
                ' colour.
                If Not available Then item.ForeColor = SystemColors.GrayText
            End If
        Next
    End Sub

End Class
