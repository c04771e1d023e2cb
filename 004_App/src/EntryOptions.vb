''' <summary>
''' Option values for IComInvoke.Invoke. The non-zero members are distinct powers of two.
''' </summary>
Public Enum EntryOptions As Integer
    Hidden = 2
    Visible = 1
    Locked = 8
    Archived = 16
    None = 0
    Temporary = 4
End Enum
