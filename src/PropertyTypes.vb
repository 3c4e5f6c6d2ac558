''' <summary>
''' The kind of a contact value; PropertyDTO.Property holds it.
''' </summary>
Public Enum PropertyTypes
    Unknow
End Enum
