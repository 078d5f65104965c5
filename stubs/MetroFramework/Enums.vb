' Stand-in for the MetroFramework enumerations the program's designers name
' (MetroFramework is not served by any registry).

Public Enum MetroColorStyle
    [Default]
    Black
    White
    Silver
    Blue
    Green
    Lime
    Teal
    Orange
    Brown
    Pink
    Magenta
    Purple
    Red
    Yellow
End Enum

Public Enum MetroThemeStyle
    [Default]
    Light
    Dark
End Enum

Public Enum MetroLinkSize
    Small
    Medium
    Tall
End Enum

Public Enum MetroLinkWeight
    Light
    Regular
    Bold
End Enum
