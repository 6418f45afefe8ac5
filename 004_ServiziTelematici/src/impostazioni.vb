''' <summary>
''' Where clsImpostazioni keeps a setting: in its own file (SuFile) or in the Impostazioni table
''' of the database (SuDB).
''' </summary>
Public Enum impostazioni
    SuFile
    SuDB
End Enum
