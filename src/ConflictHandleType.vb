''' <summary>
''' How a contact conflict is resolved; DataConflictEventArgs.HandleType holds it.
''' </summary>
Public Enum ConflictHandleType
    SkipOne
End Enum
