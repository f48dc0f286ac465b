Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' What the Excel export screens of a liquidation (frmListadosMovimientosExportarLiquidacionXLSX)
''' and of a range of periods (frmListadosMovimientosExportarSumarizadoXLSX) do alike: the templates
''' stored as XML in PLANTILLAS_XLSX, one row per name, and the editing of a template's columns
''' (its dtColumnas, keyed on CAMPO, in the order of the sheet).
''' </summary>
Friend Module mPlantillasXLSX

    ''' <summary>
    ''' Lists the stored templates by name.
    ''' </summary>
    Friend Sub CargarPlantillas(lv As ListView)
        lv.Items.Clear()
        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT NOMBRE FROM PLANTILLAS_XLSX ORDER BY NOMBRE", cn)
                da.Fill(dt)
            End Using
        End Using
        For Each dr As DataRow In dt.Rows
            lv.Items.Add(dr("NOMBRE").ToString, dr("NOMBRE").ToString, 0)
        Next
    End Sub

    ''' <summary>
    ''' The XML of the stored template of that name.
    ''' </summary>
    Friend Function LeerPlantilla(nombre As String) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlCommand("SELECT PLANTILLA FROM PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE", cn)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                Return cmd.ExecuteScalar().ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the template under nombre, replacing a stored one of the same name.
    ''' </summary>
    Friend Sub GrabarPlantilla(nombre As String, xml As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim existe As Boolean
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE", cn)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                existe = CInt(cmd.ExecuteScalar()) > 0
            End Using
            Using cmd As New SqlCommand(If(existe, "UPDATE PLANTILLAS_XLSX SET PLANTILLA = @PLANTILLA WHERE NOMBRE = @NOMBRE", "INSERT INTO PLANTILLAS_XLSX (NOMBRE, PLANTILLA) VALUES (@NOMBRE, @PLANTILLA)"), cn)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                cmd.Parameters.AddWithValue("@PLANTILLA", xml)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Friend Sub BorrarPlantilla(nombre As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlCommand("DELETE FROM PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE", cn)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Adds a template column unless its CAMPO is already there (the table keys on CAMPO).
    ''' </summary>
    Friend Function AgregarColumna(dtColumnas As DataTable, campo As String, leyenda As String, tipo As String, totaliza As Boolean) As DataRow
        If dtColumnas.Rows.Find(campo) IsNot Nothing Then Return Nothing
        Dim r As DataRow = dtColumnas.NewRow
        r("CAMPO") = campo
        r("LEYENDA") = leyenda
        r("TIPO") = tipo
        r("TOTALIZA") = totaliza
        dtColumnas.Rows.Add(r)
        Return r
    End Function

    ''' <summary>
    ''' The column names the TIPO_CONCEPTO handler knows, by concept type (oCONCEPTOS.TIPO_*).
    ''' </summary>
    Friend Function CampoTipoConcepto(tipo As Integer) As String
        Select Case tipo
            Case oCONCEPTOS.TIPO_REMUNERATIVO : Return "TIPO_REMUNERATIVO"
            Case oCONCEPTOS.TIPO_DESCUENTO : Return "TIPO_DESCUENTO"
            Case oCONCEPTOS.TIPO_SAC : Return "TIPO_SAC"
            Case oCONCEPTOS.TIPO_NO_REMUNERATIVO : Return "TIPO_NO_REMUNERATIVO"
            Case oCONCEPTOS.TIPO_REDONDEO : Return "TIPO_REDONDEO"
            Case oCONCEPTOS.TIPO_ASIGNACION_FAMILIAR : Return "TIPO_ASIGNACION_FAMILIAR"
            Case oCONCEPTOS.TIPO_RETENCION : Return "TIPO_RETENCION"
            Case oCONCEPTOS.TIPO_CONTRIBUCION : Return "TIPO_CONTRIBUCION"
            Case oCONCEPTOS.TIPO_PROVISION_SAC : Return "TIPO_PROVISION_SAC"
            Case oCONCEPTOS.TIPO_NETO : Return "TIPO_NETO"
        End Select
        Return "TIPO_OTRO"
    End Function

    ''' <summary>
    ''' Moves the column under the grid's cursor one place; the column order is the order of the
    ''' sheet.
    ''' </summary>
    Friend Sub MoverColumna(dg As DataGridView, dtColumnas As DataTable, desplazamiento As Integer)
        If dg.CurrentRow Is Nothing Then Exit Sub
        dg.EndEdit()
        Dim i As Integer = dg.CurrentRow.Index
        Dim j As Integer = i + desplazamiento
        If j < 0 OrElse j >= dtColumnas.Rows.Count Then Exit Sub
        Dim r As DataRow = dtColumnas.Rows(i)
        Dim copia As DataRow = dtColumnas.NewRow
        copia.ItemArray = r.ItemArray
        dtColumnas.Rows.Remove(r)
        dtColumnas.Rows.InsertAt(copia, j)
        dg.CurrentCell = dg.Rows(j).Cells(0)
    End Sub

End Module
