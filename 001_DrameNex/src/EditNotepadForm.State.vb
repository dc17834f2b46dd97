Partial Friend Class EditNotepadForm
    Inherits System.Windows.Forms.Form

    ' ScaleCountComboBox items: "Rate", "Non-rate".
    Enum CountType As Integer
        Rate = 0
        UseReading = 1
    End Enum

    ' The field type is read back from a value box's BackColor, so the three back colours differ.
    Private ReadOnly FORECOLOR_EDITABLE As Color = Color.Black
    Private ReadOnly BACKCOLOR_EDITABLE As Color = Color.White
    Private ReadOnly FORECOLOR_READONLY As Color = Color.Black
    Private ReadOnly BACKCOLOR_READONLY As Color = Color.LightGray
    Private ReadOnly FORECOLOR_HIDDEN As Color = Color.DimGray
    Private ReadOnly BACKCOLOR_HIDDEN As Color = Color.LightSteelBlue

    ' False while Load or a pair move fills the boxes, so their TextChanged handlers do nothing.
    Private ValuesEditable As Boolean

    ' Value-box resizing by dragging its resize box.
    Private Resizing As Boolean
    Private ResizeInitialX As Integer
    Private ResizeInitialLength As Short
    Private ResizeInitialText As String

End Class
