' Builds the working tables and grids for a selected payroll's DEJOS records, then generates and
' saves them. Load defines dtTrab with 22 fixed columns plus 20 CON/CAN/IMP triplets, binds
' matching grid columns, and defines dtErrores. It then fills the period when ANIO_ACTIVADO is
' set. Generate reads the period's LIQUIDACIONES_RECIBOS rows and passes each legajo that has a
' DEJOS payment place to NuevaLineaTXT. It then calls GenerarDEJOS and checks the result with
' EXISTE_DEJOS. dtTrab, dtErrores and the cancelado flag are shared between these steps and the
' loop.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data
Imports System.Security
Imports System.Data.SqlClient
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla
Imports Melrilia_Tipos_SM.mTipos

Partial Public Class frmListadosDeclaracionesJuradasDEJOS_Mejorado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The generate button starts disabled and the delete button hidden, and nothing in this
    ''' handler enables either.
    ''' </summary>
    Private Sub frmListadosDeclaracionesJuradasDEJOS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        cmdGenerar.Enabled = False
        cmdBorrarDejos.Visible = False

        ' All 82 columns are defined once here, and later runs only clear the rows, so the schema
        ' stays the same.
        dtTrab = New DataTable
        dtTrab.Columns.Add("RENGLON", GetType(Integer))
        dtTrab.Columns.Add("LEGAJO", GetType(Long))
        dtTrab.Columns.Add("NOMBRE", GetType(String))
        dtTrab.Columns.Add("SEXO", GetType(String))
        dtTrab.Columns.Add("NUMERO_DOCUMENTO", GetType(Integer))
        dtTrab.Columns.Add("CODIGO_CATEGORIA", GetType(Integer))
        dtTrab.Columns.Add("DEJOS_REGJUB", GetType(Integer))
        dtTrab.Columns.Add("DEJOS_NUMERO_LUGAR_PAGO", GetType(Integer))
        dtTrab.Columns.Add("DEJOS_CODIGO_FUNCION", GetType(Integer))
        dtTrab.Columns.Add("ADHERENTES_OS", GetType(Short))
        dtTrab.Columns.Add("ADHERENTES_SF", GetType(Short))
        dtTrab.Columns.Add("REMUNERATIVO", GetType(Double))
        dtTrab.Columns.Add("SAC", GetType(Double))
        dtTrab.Columns.Add("NOREMUNERATIVO", GetType(Double))
        dtTrab.Columns.Add("APJU", GetType(Double))
        dtTrab.Columns.Add("APOS", GetType(Double))
        dtTrab.Columns.Add("APSF", GetType(Double))
        dtTrab.Columns.Add("APADHOS", GetType(Double))
        dtTrab.Columns.Add("APADHSF", GetType(Double))
        dtTrab.Columns.Add("APOT", GetType(Double))
        dtTrab.Columns.Add("CONTJU", GetType(Double))
        dtTrab.Columns.Add("CONTOS", GetType(Double))
        ' Each pass adds one triplet, for example i = 3 gives CON3 (Integer), CAN3 (Double) and
        ' IMP3 (Double).
        For i As Integer = 1 To 20
            dtTrab.Columns.Add("CON" & i.ToString, GetType(Integer))
            dtTrab.Columns.Add("CAN" & i.ToString, GetType(Double))
            dtTrab.Columns.Add("IMP" & i.ToString, GetType(Double))
        Next

        For l = 1 To 20
            ' Columns.Add returns the new column's index, and the next two Adds append after it,
            ' which is why d + 1 and d + 2 address the CAN and IMP columns.
            Dim d As Integer = dgTrab.Columns.Add("dgcIncluir_con" & l.ToString, "CON" & l.ToString)
            dgTrab.Columns(d).DataPropertyName = "CON" & l.ToString
            ' A value of 7 displays as 0007.
            dgTrab.Columns(d).DefaultCellStyle.Format = "0000"
            dgTrab.Columns(d).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgTrab.Columns.Add("dgcIncluir_can" & l.ToString, "CAN" & l.ToString)
            dgTrab.Columns(d + 1).DataPropertyName = "CAN" & l.ToString
            ' A value of 1234.5 displays as 1,234.50.
            dgTrab.Columns(d + 1).DefaultCellStyle.Format = "#,###,##0.00"
            dgTrab.Columns(d + 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgTrab.Columns.Add("dgcIncluir_imp" & l.ToString, "IMP" & l.ToString)
            dgTrab.Columns(d + 2).DataPropertyName = "IMP" & l.ToString
            dgTrab.Columns(d + 2).DefaultCellStyle.Format = "#,###,##0.00"
            dgTrab.Columns(d + 2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' Holds one row per legajo that failed. It is cleared at each generation and shown sorted
        ' by NOMBRE.
        dtErrores = New DataTable
        dtErrores.Columns.Add("LEGAJO", GetType(Long))
        dtErrores.Columns.Add("NOMBRE", GetType(String))
        dtErrores.Columns.Add("ERROR", GetType(String))

        ' A nonzero year counts as True. A year of 987 and month 3 give "0987/03".
        If ANIO_ACTIVADO Then
            txtPeriodo.Text = Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00")
            ' Setting Text does not raise the lost-focus handler, so it is called directly to
            ' process the period.
            txtPeriodo_LostFocus(sender, e)
            SendTab()
        End If
    End Sub

    Private Sub cmdGenerar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGenerar.Click
        'LEBO EL CODIGO DEL CONCEPTO PARA ACUMULAR NO REMUNERATIVOS
        DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO = oPARAMETROS.SELECT_PARAMETROS_DEJOS_CONCEPTOS_NO_REMUNERATIVOS()

        If lv.Items.Count = 0 Then
            MessageBox.Show("Debe indicar un período y luego click en mostrar para cargar las liquidaciones del mes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A code of 0 means no concept is configured, so the type check is skipped.
        If DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO Then
            If oCONCEPTOS.SELECT_CONCEPTOS_TIPO_DEJOS(DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO) <> TiposDejosEnum.NoRemunNoJerarquico Then
                MessageBox.Show("El tipo Dejos del concepto " & CStr(DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO) & " indicado para acumular conceptos no es no remunerativo. Corrija este problema y reintente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Clearing both tables lets a rerun start from empty results without rebuilding the
        ' schema.
        dtTrab.Rows.Clear()
        dtErrores.Rows.Clear()

        pnlGenerar.Visible = False
        pnlCancelar.Visible = True
        ' The flag is reset before the loop so an earlier cancel does not stop this run at its
        ' first row.
        cancelado = False

        Dim cantErrores As Integer = 0
        ' The grids are unbound while the tables fill and are bound again only if the run is not
        ' cancelled.
        dgTrab.DataSource = Nothing
        dgErrores.DataSource = Nothing
        Me.Cursor = Cursors.WaitCursor
        Me.ProcesoToolStripStatusLabel.Text = "Calculando..."
        Dim dtLiquis As New DataTable
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Rows are ordered by NOMBRE. The liquidation value is the second subitem of the first
            ' selected entry in lv.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY NOMBRE", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", lv.SelectedItems(0).SubItems(1).Text)
                da.Fill(dtLiquis)

            End Using
        End Using

        Me.ProgressToolStripProgressBar.Minimum = 0
        ' Math.Max keeps Maximum at 0 when no rows come back, because Value runs from 0 to Count -
        ' 1.
        Me.ProgressToolStripProgressBar.Maximum = Math.Max(dtLiquis.Rows.Count - 1, 0)

        Dim cant_pensiones_excluidas As Integer = 0
        For p As Integer = 0 To dtLiquis.Rows.Count - 1
            Dim legajo As Long = dtLiquis.Rows(p).Item("legajo")

            'si paga por dejos
            If oLEGAJOS.SELECT_DEJOS_NUMERO_LUGAR_PAGO(legajo) <> 0 Then
                ' A False result counts as one error, and the loop goes on to the next legajo.
                If Not NuevaLineaTXT(legajo, dtLiquis.Rows(p)) Then
                    cantErrores = cantErrores + 1
                End If
            Else
                ' A legajo with payment place 0 is skipped and counted for the exclusion notice at
                ' the end.
                cant_pensiones_excluidas = cant_pensiones_excluidas + 1
            End If

            Me.ProgressToolStripProgressBar.Value = p
            ' DoEvents lets other handlers run during the loop, so cancelado is checked after
            ' every row.
            Application.DoEvents()

            If cancelado Then
                Exit For
            End If
        Next
        Me.ProcesoToolStripStatusLabel.Text = ""
        Me.Cursor = Cursors.Default

        ' On cancel, nothing is written and the grids stay unbound, so only the panels are
        ' restored.
        If Not cancelado Then
            ' Saving goes ahead by default. The prompt appears only when errors exist, and its
            ' default button is No.
            Dim IgnorarErrores As Boolean = True

            If dtTrab.Rows.Count > 0 Then
                If cantErrores > 0 Then
                    If MessageBox.Show("Se encontraron " & cantErrores.ToString & " errores." & vbCrLf & vbCrLf &
                                       "Desea ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        IgnorarErrores = False
                    End If
                End If

                If IgnorarErrores Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.ProcesoToolStripStatusLabel.Text = "Grabando..."
                    Me.Refresh()
                    Try
                        ' An exception here is only shown. Whether the save worked is decided
                        ' afterwards by EXISTE_DEJOS.
                        GenerarDEJOS()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    Me.ProcesoToolStripStatusLabel.Text = ""
                    Me.Cursor = Cursors.Default

                    'CONTROL SI GRABO OK REGISTROS
                    Dim grabo_ok As Boolean = False
                    Try
                        ' A parse or lookup failure leaves grabo_ok False, which reports that the
                        ' records could not be saved.
                        grabo_ok = EXISTE_DEJOS(Short.Parse(lv.SelectedItems(0).SubItems(1).Text))
                    Catch ex As Exception

                    End Try
                    If grabo_ok Then
                        ' The fifth subitem is marked, delete is shown and generate is disabled,
                        ' so the same liquidation is not generated twice.
                        lv.SelectedItems(0).SubItems(4).Text = "√"
                        cmdBorrarDejos.Visible = True
                        cmdGenerar.Enabled = False

                        Try
                            ' Any failure of PackNTX is ignored and does not change the success
                            ' message.
                            Call PackNTX()
                        Catch ex As Exception

                        End Try

                        oMessageBox.MostrarInformacion(dtTrab.Rows.Count.ToString + " han sido generados.", "LISTADOS > DECLARACION JURADA DEDOS")
                    Else
                        MessageBox.Show("No se pudieron grabar los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                ' With no rows generated, the message tells an empty result apart from one where
                ' every legajo failed.
                If cantErrores = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Se han encontrado " & cantErrores.ToString & " errores.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            ' The exclusion notice appears whether or not anything was saved.
            If cant_pensiones_excluidas > 0 Then
                oMessageBox.MostrarExclamacion((cant_pensiones_excluidas.ToString.Trim & " exclusiones han sido encontradas."), "LISTADOS > DECLARACION JURADA DEDOS")
            End If


            ' AutoGenerateColumns is off so only the grid's own columns show. The BindingSource
            ' sorts the view by RENGLON without reordering dtTrab.
            dgTrab.AutoGenerateColumns = False
            Dim bsTrab As New BindingSource
            bsTrab.DataSource = dtTrab
            bsTrab.Sort = "RENGLON"
            dgTrab.DataSource = bsTrab

            dgErrores.AutoGenerateColumns = False
            Dim bs As New BindingSource
            bs.DataSource = dtErrores
            bs.Sort = "NOMBRE"
            dgErrores.DataSource = bs

        End If

        ' The panels are restored on every path that reached the loop, including cancel. Early
        ' exits never hid them.
        pnlGenerar.Visible = True
        pnlCancelar.Visible = False
    End Sub

End Class
