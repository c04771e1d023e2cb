''' <summary>
''' Setup phase values from 0 to 3, with Initial as the zero default.
''' </summary>
Public Enum SetupState As Integer
    Initial = 0
    Apply = 1
    Revert = 2
    Complete = 3
End Enum
