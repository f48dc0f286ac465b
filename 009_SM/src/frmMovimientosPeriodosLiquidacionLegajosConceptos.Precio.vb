Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

#Region "SUB DE BOTON NUEVO - PRECIO"

    ''' <summary>
    ''' Same flow as the amount entry, for a price.
    ''' </summary>
    Private Sub cmdNuevoPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoPrecio.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosPrecio
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            If _ultimo_precio <> Decimal.MinValue Then
                .txtPrecio.Text = Format(_ultimo_precio, "#,###,##0.00####")
            End If
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim current_legajo As Long = Long.Parse(.txtLegajo.Text)
                    Dim current_fecha As Date = Date.Now
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), current_legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, current_fecha)
                        tr.Commit()
                    End Using

                    Dim dr As DataRow = dtPrecio.NewRow()

                    dr("legajo") = current_legajo
                    dr("nombre") = .txtNombre.Text
                    dr("precio") = Decimal.Parse(.txtPrecio.Text)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = current_fecha
                    dr("f_modi") = DBNull.Value

                    dtPrecio.Rows.Add(dr)
                    bsPrecio.Position = bsPrecio.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages("TabPagePrecio").Text = "Precio" & " (" & dtPrecio.Rows.Count & ")"

                    MuestraTotalesPrecio()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppActivate(GLOBAL_CURRENT_PROCESS_ID)

                    ' Only reached after a successful save.
                    _ultimo_precio = Decimal.Parse(.txtPrecio.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

    ''' <summary>
    ''' Exports the grid of one tab to a workbook the user names (mExportarGrillaExcel), under the
    ''' title and the period.
    ''' </summary>
    Private Sub ExportarExcel(ByVal titulo As String, ByVal dt As DataTable, ByVal dg As DataGridView)
        Dim filename As String = titulo & " PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00") & ".XLSX"
        ExportarGrillaExcel(Me, SaveDlg, titulo, "PERIODO : " & txtPeriodo.Text, filename, dt, dg)
    End Sub

End Class
