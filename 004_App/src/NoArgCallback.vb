''' <summary>
''' Delegate type for a callback with no parameters and no return value.
''' </summary>
Public Delegate Sub NoArgCallback()
