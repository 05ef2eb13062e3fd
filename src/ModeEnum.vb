''' <summary>
''' Distinguishes whether a form creates a new entry or edits one.
''' </summary>
Public Enum ModeEnum
    Add = 0
    Edit = 1
End Enum
