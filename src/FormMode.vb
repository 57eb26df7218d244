''' <summary>
''' Lists the modes a form can be in, numbered from AddNew at zero to Init at five.
''' </summary>
Public Enum FormMode
    AddNew = 0
    Update = 1
    Delete = 2
    Browse = 3
    Print = 4
    Init = 5
End Enum
