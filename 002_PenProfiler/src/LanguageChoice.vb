''' <summary>
''' The languages in the order of the LanguageStrings arrays, so a value indexes them.
''' </summary>
Public Enum LanguageChoice
    Italian = 0
    French
    English
    German
    Spanish
End Enum
