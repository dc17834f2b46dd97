'------------------------------------------------------------------------------
' My.Resources: the program's own resources (My Project/Resources.resx). The pictures are blank
' placeholders; LOGRVERS is the logger version/feature table that C4_GetFeatures parses.
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DrameNex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property LOGRVERS() As String
            Get
                Return ResourceManager.GetString("LOGRVERS")
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Profile_CurrentlyHigh() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Profile_CurrentlyHigh"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Profile_CurrentlyLow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Profile_CurrentlyLow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Profile_High2Normal() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Profile_High2Normal"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Profile_Low2Normal() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Profile_Low2Normal"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Profile_Normal2High() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Profile_Normal2High"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Profile_Normal2Low() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Profile_Normal2Low"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Repeat_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Repeat_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Threshold_High() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Threshold_High"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Threshold_Low() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Threshold_Low"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alarm_Icons_Time_Window() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alarm_Icons_Time_Window"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Down_Blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Down_Blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Down_Grey() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Down_Grey"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Down_Red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Down_Red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Left_Blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Left_Blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Left_Grey() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Left_Grey"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Left_Red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Left_Red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Right_Blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Right_Blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Right_Grey() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Right_Grey"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Right_Red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Right_Red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Up_Blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Up_Blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Up_Grey() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Up_Grey"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Up_Red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Up_Red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cross_Summer() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cross_Summer"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Indicator_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Indicator_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Line_Arrow_Bottom_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Line_Arrow_Bottom_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Line_Arrow_Top_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Line_Arrow_Top_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MenuArrow_Right_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MenuArrow_Right_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PRV_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PRV_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pump_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pump_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Resize_box() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Resize_box"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WarningTriangle_Gold_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("WarningTriangle_Gold_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WarningTriangle_Red_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("WarningTriangle_Red_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property X_Flow_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("X_Flow_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property X_Time_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("X_Time_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_Transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("i_Transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
