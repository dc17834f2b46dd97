''' <summary>
''' Subclasses the window of a CheckedComboBox to turn clicks and the Space key into CheckedChanged
''' events and to track which item is at the top of the visible list. Clicks inside the client area
''' raise CheckedChanged with the combo's SelectedIndex and are swallowed, while scroll messages
''' update VScrollIndexOffset before the base window procedure runs. Other key presses are handled
''' after base processing, so the offset follows the selection the key produced. The number of
''' visible items is always client height divided by ItemHeight.
''' </summary>
Friend Class nWindow
    Inherits NativeWindow
    Private _combobox As CheckedComboBox

    Friend Event CheckedChanged(ByVal index As Integer)

    Friend VScrollIndexOffset As Integer = 0
    Friend CurrentItemBounds As Rectangle

    Friend Sub New(ByVal cb As CheckedComboBox)
        _combobox = cb
    End Sub

    Private Declare Function GetClientRect Lib "user32" (ByVal HWND As Integer, ByRef lpRect As Rectangle) As Integer

    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim cb As CheckedComboBox = _combobox

        Select Case m.Msg
            Case &H201, &H203 'mouse click / double click
                ' LParam packs client coordinates with X in the low word and Y in the high word,
                ' which this Point constructor splits.
                Dim curLocation As Point = New Point(m.LParam.ToInt32)
                Dim clientRect As Rectangle
                GetClientRect(m.HWnd, clientRect)

                ' Exit Sub skips MyBase.WndProc, so the base procedure never receives a click that
                ' landed inside the client area.
                If (curLocation.Y >= 0 And curLocation.Y < clientRect.Height And curLocation.X >= 0 And curLocation.X < clientRect.Width) Then
                    RaiseEvent CheckedChanged(cb.SelectedIndex)
                    Exit Sub
                End If
            Case &H115 'WM_VSCROLL
                Dim clientRect As Rectangle
                GetClientRect(m.HWnd, clientRect)
                ' For example, a client height of 100 with ItemHeight 16 gives 6 whole visible
                ' items.
                Dim nVisibleItems As Integer = clientRect.Height \ cb.ItemHeight

                ' The low word of WParam carries the scroll request code.
                Select Case CUInt(m.WParam) And &HFFFF&  'WPARAM
                    Case 0  ' line up
                        VScrollIndexOffset -= 1
                        If VScrollIndexOffset < 0 Then
                            VScrollIndexOffset = 0
                        End If
                    Case 1  ' line down
                        VScrollIndexOffset += 1
                        ' Clamping keeps the last page ending on the last item, so 20 items with 6
                        ' visible allow an offset of at most 14.
                        If VScrollIndexOffset > cb.Items.Count - nVisibleItems Then
                            VScrollIndexOffset = cb.Items.Count - nVisibleItems
                        End If
                    Case 2  ' page up
                        ' A page moves one item less than the visible count, so one item stays on
                        ' screen.
                        VScrollIndexOffset -= (nVisibleItems - 1)
                        If VScrollIndexOffset < 0 Then
                            VScrollIndexOffset = 0
                        End If
                    Case 3  ' page down
                        VScrollIndexOffset += (nVisibleItems - 1)
                        If VScrollIndexOffset > cb.Items.Count - nVisibleItems Then
                            VScrollIndexOffset = cb.Items.Count - nVisibleItems
                        End If
                    Case 4  ' thumb position
                        ' For this code the high word of WParam holds the thumb position, which
                        ' becomes the new offset.
                        VScrollIndexOffset = CInt(CUInt(m.WParam) >> 16)
                    Case 5 ' thumb track
                    Case 6  ' top
                        VScrollIndexOffset = 0
                    Case 7  ' bottom
                        VScrollIndexOffset = cb.Items.Count - nVisibleItems
                End Select
        End Select

        MyBase.WndProc(m)

        ' This runs after base processing, so SelectedIndex already reflects the key's navigation.
        If (m.Msg = &H100) Then     ';  WM_KEYDOWN = &H100

            If (m.WParam = Keys.Space) Then
                RaiseEvent CheckedChanged(cb.SelectedIndex)
            Else
                Dim clientRect As Rectangle
                GetClientRect(m.HWnd, clientRect)
                Dim nVisibleItems As Integer = clientRect.Height \ cb.ItemHeight

                ' The offset moves just enough to bring the selected item back into the visible
                ' range.
                If (cb.SelectedIndex < VScrollIndexOffset) Then
                    VScrollIndexOffset = cb.SelectedIndex
                ElseIf (cb.SelectedIndex >= VScrollIndexOffset + nVisibleItems) Then
                    VScrollIndexOffset = cb.SelectedIndex - nVisibleItems + 1
                End If
            End If
        End If
    End Sub
End Class
