''' <summary>
''' Codes for how a book is given out: lending, sale or gift.
''' </summary>
Public Enum EnumVergabetyp
    Verleihung = 1
    Verkauf = 2
    Schenkung = 3
End Enum
