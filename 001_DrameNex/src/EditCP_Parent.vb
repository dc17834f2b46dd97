Public Class EditCP_Parent
    Public Structure GraphColours
        Public CurrentProfile, OriginalProfile, VmaxVmin, FmaxFmin, PmaxPmin, OverlayData, LiveOutlet, InsetRegions As Color
    End Structure
    Friend FocusProfile As Subroutines.ProfileType
    Friend Shared Function GetDefaultEditCPColours() As GraphColours
    End Function
    Friend Sub ShowProfile(ByVal profile As Subroutines.ProfileType)
    End Sub
    Friend Sub LiveOutletChanged(ByVal minsinweek As Short, ByVal flowmidband As Single, ByVal outlet As Single, ByVal valid As Boolean)
    End Sub
    Friend Sub VmaxVminChanged()
    End Sub
    Friend Sub UpdateColours()
    End Sub
    Friend Sub InfoAvailable()
    End Sub
    Friend Sub BlockTransferred()
    End Sub
    Friend Sub TransferredAll()
    End Sub
    Friend Sub CommsTerminated()
    End Sub
End Class
