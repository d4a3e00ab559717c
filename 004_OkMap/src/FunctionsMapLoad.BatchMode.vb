Option Strict On
Option Explicit On

''' <summary>
''' The piece of the map loading module that says how a map in the old (1.1) format is handled
''' when it loads: ask whether to save it in the new format (Interactive), save it without
''' asking (BatchWithSaveOldOkmMaps) or leave the file as it is (Batch). The rest of
''' FunctionsMapLoad is in the other FunctionsMapLoad.*.vb pieces beside this one.
''' </summary>
Partial Module FunctionsMapLoad

    Friend Enum BatchModeType
        Interactive
        Batch
        BatchWithSaveOldOkmMaps
    End Enum

End Module
