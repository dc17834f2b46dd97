Public Class OptionsForm
    Friend Enum FocusType
        None
        CommPort
        ChainID
        DataDir
        ConfigDir
        ShowMapURL
    End Enum
    Friend SelectControl As FocusType = FocusType.None
End Class
