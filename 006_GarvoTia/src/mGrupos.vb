''' <summary>
''' Holds ColeccionLeyendaCampoGrupo, a project-wide Collection that stays Nothing until it is
''' assigned.
''' </summary>
Public Module mGrupos
    Public ColeccionLeyendaCampoGrupo As Collection
End Module
