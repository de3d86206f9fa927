''' <summary>
''' Edition flags shared program-wide; both start False.
''' </summary>
Public Module modPRO
    Public EducVer As Boolean 'The version is an educational version
    Public DisableTester As Boolean
End Module
