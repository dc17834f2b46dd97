Public Class UserDateTimePicker

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        SetStyle(ControlStyles.UserPaint, True)
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Covers everything the base painted, so only Text shows, drawn 2 pixels down.
        Using backBrush As New SolidBrush(BackColor), foreBrush As New SolidBrush(ForeColor)
            e.Graphics.FillRectangle(backBrush, ClientRectangle)
            e.Graphics.DrawString(Text, Font, foreBrush, 0, 2)
        End Using
    End Sub


End Class
