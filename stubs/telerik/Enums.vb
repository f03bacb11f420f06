' Stand-in for Telerik UI for WinForms, built on WinForms controls: the enumerations the program uses.
Namespace Telerik.WinControls

    Public Enum ElementVisibility
        Visible
        Collapsed
    End Enum

    Public Enum RadDropDownStyle
        DropDown
        DropDownList
    End Enum

End Namespace

Namespace Telerik.WinControls.Enumerations

    Public Enum ToggleState
        Off
        [On]
    End Enum

    Public Enum WaitingBarStyles
        DotsRing
    End Enum

End Namespace

Namespace Telerik.WinControls.UI

    Public Enum ListViewType
        ListView
        DetailsView
    End Enum

End Namespace
