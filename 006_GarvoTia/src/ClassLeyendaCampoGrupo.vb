''' <summary>
''' The legend of a control break of a user-designed report. The report compiler
''' (oCompiladorReportes.GenerarClassFuncionLeyendaGrupo) generates one class per break that
''' inherits this one and overrides Leyenda with the template's formula; it is built at run time
''' against this library, so the class lives here beside ClassColumnaReporte.
''' </summary>
Public Class ClassLeyendaCampoGrupo

    ''' <summary>
    ''' The legend for the receipt loaded in mRecibo. A break whose template has no legend formula
    ''' has no generated class and shows none.
    ''' </summary>
    Public Overridable Function Leyenda() As Object
        Return Nothing
    End Function

End Class
