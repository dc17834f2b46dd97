Imports System.Runtime.InteropServices

''' <summary>
''' Owner-drawn drop-down list with a check box per item (HardwareBuildForm_C4). Item(i) is the
''' check state, Text the summary the owner shows in the closed box. A click on an item toggles
''' it and raises ItemCheck after the toggle (the handlers read the new state through Item).
''' On Windows the list is hooked with nWindow so it stays open while items are ticked; where
''' user32 is not to be had (Mono on Linux) a pick from the list toggles that item instead.
''' </summary>
Public Class CheckedComboBox
    Inherits ComboBox

    Public Event ItemCheck As ItemCheckEventHandler

    Private CheckStates As New List(Of Boolean)
    Private SummaryText As String = ""
    Private WithEvents ListWindow As nWindow
    Private ReadOnly UseNativeList As Boolean = Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Type.GetType("Mono.Runtime") Is Nothing

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure RECT
        Public Left, Top, Right, Bottom As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure COMBOBOXINFO
        Public cbSize As Integer
        Public rcItem As RECT
        Public rcButton As RECT
        Public stateButton As Integer
        Public hwndCombo As IntPtr
        Public hwndItem As IntPtr
        Public hwndList As IntPtr
    End Structure

    Private Declare Function GetComboBoxInfo Lib "user32" (ByVal hWnd As IntPtr, ByRef pcbi As COMBOBOXINFO) As Boolean
    Private Declare Function InvalidateRect Lib "user32" (ByVal hWnd As IntPtr, ByVal lpRect As IntPtr, ByVal bErase As Boolean) As Boolean

    Public Sub New()
        MyBase.New()
        Me.DrawMode = DrawMode.OwnerDrawFixed
        Me.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Friend Sub CheckItems_Clear()
        Items.Clear()
        CheckStates.Clear()
    End Sub

    Friend Sub CheckItems_Add(ByVal text As String, ByVal value As Boolean)
        Items.Add(text)
        CheckStates.Add(value)
    End Sub

    Friend Sub SetItemChecked(ByVal index As Integer, ByVal value As Boolean)
        If CheckStates(index) <> value Then
            CheckStates(index) = value
            RepaintList()
        End If
    End Sub

    Default Friend ReadOnly Property Item(ByVal index As Integer) As Boolean
        Get
            Return CheckStates(index)
        End Get
    End Property

    ''' <summary>The summary shown in the closed box; it need not be one of the items.</summary>
    Public Shadows Property Text As String
        Get
            Return SummaryText
        End Get
        Set(ByVal value As String)
            SummaryText = If(value, "")
            Invalidate()
        End Set
    End Property

    Private Sub ToggleItem(ByVal index As Integer)
        If index < 0 Or index >= CheckStates.Count Then Exit Sub
        Dim oldValue As Boolean = CheckStates(index)
        CheckStates(index) = Not oldValue
        RaiseEvent ItemCheck(Me, New ItemCheckEventArgs(index, IIf(Not oldValue, CheckState.Checked, CheckState.Unchecked), IIf(oldValue, CheckState.Checked, CheckState.Unchecked)))
        RepaintList()
    End Sub

    Private Sub RepaintList()
        If ListWindow IsNot Nothing AndAlso ListWindow.Handle <> IntPtr.Zero Then
            InvalidateRect(ListWindow.Handle, IntPtr.Zero, True)
        End If
        Invalidate()
    End Sub

    ' Windows: hook the drop-down list the first time it opens.
    Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
        If UseNativeList AndAlso ListWindow Is Nothing Then
            Try
                Dim info As New COMBOBOXINFO
                info.cbSize = Marshal.SizeOf(info)
                If GetComboBoxInfo(Me.Handle, info) AndAlso info.hwndList <> IntPtr.Zero Then
                    ListWindow = New nWindow(Me)
                    ListWindow.AssignHandle(info.hwndList)
                End If
            Catch ex As Exception When TypeOf ex Is DllNotFoundException Or TypeOf ex Is EntryPointNotFoundException
                ListWindow = Nothing
            End Try
        End If
        MyBase.OnDropDown(e)
    End Sub

    Private Sub ListWindow_CheckedChanged(ByVal index As Integer) Handles ListWindow.CheckedChanged
        ToggleItem(index)
    End Sub

    ' Managed path: a pick from the list toggles the item; the selection is dropped again so
    ' that the same item can be picked next time.
    Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
        MyBase.OnSelectionChangeCommitted(e)
        If ListWindow Is Nothing Then
            Dim index As Integer = SelectedIndex
            If index >= 0 Then
                ToggleItem(index)
                BeginInvoke(New MethodInvoker(Sub() SelectedIndex = -1))
            End If
        End If
    End Sub

    Protected Overrides Sub OnHandleDestroyed(ByVal e As EventArgs)
        If ListWindow IsNot Nothing Then
            ListWindow.ReleaseHandle()
            ListWindow = Nothing
        End If
        MyBase.OnHandleDestroyed(e)
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        e.DrawBackground()
        If e.Index < 0 OrElse (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit Then
            ' The closed box shows the owner's summary.
            TextRenderer.DrawText(e.Graphics, SummaryText, e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        Else
            Dim size As Integer = Math.Min(13, e.Bounds.Height - 2)
            Dim box As New Rectangle(e.Bounds.X + 2, e.Bounds.Y + (e.Bounds.Height - size) \ 2, size, size)
            ControlPaint.DrawCheckBox(e.Graphics, box, IIf(CheckStates(e.Index), ButtonState.Checked Or ButtonState.Flat, ButtonState.Normal Or ButtonState.Flat))
            Dim textBounds As New Rectangle(box.Right + 4, e.Bounds.Y, e.Bounds.Right - box.Right - 4, e.Bounds.Height)
            TextRenderer.DrawText(e.Graphics, CStr(Items(e.Index)), e.Font, textBounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            If ListWindow IsNot Nothing AndAlso (e.State And DrawItemState.Selected) = DrawItemState.Selected Then ListWindow.CurrentItemBounds = e.Bounds
        End If
        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub

End Class
