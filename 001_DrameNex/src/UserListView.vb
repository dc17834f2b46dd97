''' <summary>
''' Extends the list view with its own Scroll event, which shadows any inherited one. The event is
''' raised for each horizontal or vertical scroll window message, with a flag naming the direction.
''' It fires before the base list view handles the message, which then proceeds unchanged.
''' </summary>
Public Class UserListView

    Private Const WM_HSCROLL As Integer = 276
    Private Const WM_VSCROLL As Integer = 277

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    Shadows Event Scroll(ByVal e As EventArgs)
    Structure EventArgs
        Dim HScrolled As Boolean
        Dim VScrolled As Boolean
    End Structure

    Protected Overrides Sub WndProc(ByRef msg As Message)
        Dim ev As EventArgs

        ev.HScrolled = False
        ev.VScrolled = False
        Select Case msg.Msg
            Case WM_HSCROLL
                ev.HScrolled = True
                RaiseEvent Scroll(ev)

            Case WM_VSCROLL
                ev.VScrolled = True
                RaiseEvent Scroll(ev)
        End Select

        MyBase.WndProc(msg)
    End Sub
End Class
