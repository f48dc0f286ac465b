Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' The F.1357 forms stored for the selected employees (table F1357), ready to show or print.
''' </summary>
Public Class oMovimientosF1357Imprimir

    ''' <summary>
    ''' One form per selected legajo that has one stored for the year and month (the annual
    ''' settlement is stored with month 0). A legajo without a stored form is left out. The report's
    ''' table F1357 holds the stored rows in the order of the selection.
    ''' </summary>
    Public Shared Function Reporte(ByVal dtLegajos As DataSetF1357.PARAMETRO_LEGAJOSDataTable, ByVal anio As Short, ByVal mes As Short) As crF1357

        Dim ds As New DataSet("DataSetF1357")
        Dim dt As New DataTable("F1357")
        ds.Tables.Add(dt)
        For Each r As DataSetF1357.PARAMETRO_LEGAJOSRow In dtLegajos
            Using da As New SqlDataAdapter("SELECT * FROM F1357 WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                da.SelectCommand.Parameters.AddWithValue("@MES", mes)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", r.LEGAJO)
                da.Fill(dt)
            End Using
        Next

        Dim rpt As New crF1357
        rpt.SetDataSource(ds)
        rpt.Refresh()
        rpt.VerifyDatabase()
        ' Set after Refresh, which clears the values already given.
        rpt.SetParameterValue("FECHA", System.DateTime.Now)
        rpt.SetParameterValue("NOMBRE_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        rpt.SetParameterValue("CUIT_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        rpt.SetParameterValue("ANIO", anio)
        Return rpt
    End Function

End Class
