''' <summary>
''' Holds the chosen menu style and function-button placement for the layout, defaulting to the
''' dynamic side menu and the toolbar.
''' </summary>
Public Class CTestLayout
    Public Enum enumMenuType
        SideMenu
        SideMenuDynamic
        SideInfo
        TopMenu
        CompactTopMenu
    End Enum

    Public Enum enumFunctionButtons
        Toolbar
        ButtonsRight
        ButtonsLeft
    End Enum

    Public menuType As enumMenuType = enumMenuType.SideMenuDynamic
    Public functionButtons As enumFunctionButtons = enumFunctionButtons.Toolbar
End Class
