''' <summary>
''' Eight progress stages, numbered 0 through 7 to match their names.
''' </summary>
Public Enum ProgressStage As Integer
    Stage0 = 0
    Stage1 = 1
    Stage2 = 2
    Stage3 = 3
    Stage4 = 4
    Stage5 = 5
    Stage6 = 6
    Stage7 = 7
End Enum
