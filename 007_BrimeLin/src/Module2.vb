''' <summary>
''' Exposes one project-wide public string field that any code may read or reassign.
''' </summary>
Module Module2
    Public CONST_KEYDES As String = "CHANGEME"
End Module
