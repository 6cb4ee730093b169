' Selects whether keys, values, or both are requested.
Namespace Common.Xml
    Friend Enum IniItemTypeEnum
        GetKeys = 0
        GetValues = 1
        GetKeysAndValues = 2
    End Enum
End Namespace
