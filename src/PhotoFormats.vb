''' <summary>
''' The format of a contact photo; Photo.Format holds it.
''' </summary>
Public Enum PhotoFormats
    THUMBNAIL
End Enum
