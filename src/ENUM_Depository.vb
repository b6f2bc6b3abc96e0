''' <summary>
''' Names fourteen cardboard boxes valued 1 through 14, plus Unknown set to 404, well outside that
''' range.
''' </summary>
Public Enum ENUM_Depository
    CardboardBox01 = 1
    CardboardBox02 = 2
    CardboardBox03 = 3
    CardboardBox04 = 4
    CardboardBox05 = 5
    CardboardBox06 = 6
    CardboardBox07 = 7
    CardboardBox08 = 8
    CardboardBox09 = 9
    CardboardBox10 = 10
    CardboardBox11 = 11
    CardboardBox12 = 12
    CardboardBox13 = 13
    CardboardBox14 = 14
    Unknown = 404
End Enum
