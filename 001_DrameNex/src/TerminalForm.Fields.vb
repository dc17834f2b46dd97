Partial Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    ' Prompt of the Newlog4 command terminal; the command is the text typed after its last copy.
    Private Const N4_PROMPT As String = "N4> "
    ' "M aaaa" modify mode: the address being shown and changed.
    Private N4_Modifying As Boolean
    Private N4_ModifyAddress As UShort
    ' Set by a key press while a dump or table list runs.
    Private N4_KeyAbort As Boolean
    ' Set by any key press (TerminalForm_KeyDown).
    Private AbortTest As Boolean

End Class
