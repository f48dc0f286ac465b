Imports BrimeLin.Module1
Imports System.Data.SqlClient


Module mBusarLegajo
    ''' <summary>
    ''' Returns the legajo the user picked, or 0 when the filter dialog is cancelled. A failed
    ''' query, an empty result or a cancelled result list sends the user back to the filter dialog.
    ''' </summary>
    Public Function BuscarLegajo(ByVal activo As Boolean, ByVal bajas As Boolean) As Long

        Dim listo As Boolean = False

        ' Uses the default instance of frmBuscarLegajos1 and presets its two checkboxes from the
        ' arguments before the first showing.
        With frmBuscarLegajos1
            .chkActivos.Checked = activo
            .chkBajas.Checked = bajas

            ' Each pass shows the filter dialog again. Only two things set listo and end the loop:
            ' cancelling the filter, or picking a row in the results form.
            Do

                .ShowDialog()

                If Not .Cancelado Then


                    ' The filter form's SQL_WHERE text is concatenated as-is, so it must be a
                    ' valid condition over these joined tables. The LEFT JOINs keep legajos that
                    ' have no matching category, area, situation or condition, leaving those
                    ' descriptions null.
                    Dim da As SqlDataAdapter = New SqlDataAdapter(
                    "SELECT LEGAJO, NOMBRE, CUIL, TIPO_DOCUMENTO, " _
                    & "NUMERO_DOCUMENTO, NACIMIENTO, " _
                    & "SEXO, NACIONALIDAD, ESTADO_CIVIL, " _
                    & "INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA, " _
                    & "CODIGO_CATEGORIA, CODIGO_AREA, " _
                    & "TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_CONDICION, CODIGO_SITUACION, " _
                    & "TITULO, ACTIVO, AREAS.DESCRIPCION AS DESCRIPCION_AREA, " _
                    & "CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " _
                    & "SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION " _
                    & "FROM LEGAJOS " _
                    & "LEFT JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA " _
                    & "LEFT JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA " _
                    & "LEFT JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = CODIGO_SITUACION " _
                    & "LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LEGAJOS.CONDICION " _
                    & "WHERE " & .SQL_WHERE & " ORDER BY NOMBRE",
                    CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                    Dim LEGAJOSdataTable As DataTable = New DataTable()
                    Dim hayerror As Boolean

                    Try
                        da.Fill(LEGAJOSdataTable)
                        hayerror = False
                    Catch ex As Exception
                        ' After a query error listo stays False, so the loop reopens the filter
                        ' dialog for another try.
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        hayerror = True
                    End Try


                    If Not hayerror Then

                        If LEGAJOSdataTable.Rows.Count > 0 Then

                            With frmBuscarLegajos2

                                ' With column generation off, the grid shows only columns it
                                ' already defines, bound to the aliased field names above.
                                .dg.AutoGenerateColumns = False
                                .dg.DataSource = LEGAJOSdataTable
                                .ShowDialog()

                                ' Cancelling the results list leaves listo False, which returns
                                ' the user to the filter dialog instead of ending the search.
                                If Not .Cancelado Then
                                    BuscarLegajo = .Legajo
                                    listo = True
                                End If

                                ' Disposing the default instance makes the next access build a
                                ' fresh results form on the following pass.
                                .Dispose()
                            End With

                        Else
                            MessageBox.Show("No se encontraron legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    End If

                Else
                    BuscarLegajo = 0
                    listo = True
                End If


            Loop Until listo

            ' The filter form is disposed once the loop ends, so a later call starts from a new
            ' default instance.
            .Dispose()

        End With


    End Function
End Module
