Namespace DataSetListados_movimientos_mensual_pagosTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    Public Class LIBRO_SUELDOSTableAdapter
        
        ''' <summary>
        ''' Parameterless constructor; does nothing beyond the base constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
    End Class
    
End Namespace
