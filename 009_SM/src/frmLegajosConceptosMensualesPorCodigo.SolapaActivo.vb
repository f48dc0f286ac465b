' Handles the "Activo" tab of monthly concepts per code, and printing for the "Valido" and
' "Activo" reports. Each action first checks a permission through oSeguridad, then ValidaDatos
' checks the period and code text boxes. Add and modify run the modal dialog
' frmLegajosConceptosMensualesPorCodigoActivo; add, modify and delete write through
' oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO before changing dtActivo, so the table shown on screen
' follows the database without a reload. After each change the tab caption and
' MuestraTotalesActivo are refreshed. Printing builds a Crystal report from the same period and
' code.
Imports SM
Imports QuaneVan
Imports BrimeLin
Imports BrimeLin.Module1
Imports System.Data.SqlClient
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmLegajosConceptosMensualesPorCodigo
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Runs permission, then validation, then the report, so an unauthorized user never reaches
    ''' validation and invalid input never reaches the database.
    ''' </summary>
    Private Sub cmdImprimirValido_Click(sender As Object, e As EventArgs) Handles cmdImprimirValido.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        '
        '   valida datos
        '
        If Not ValidaDatos() Then Exit Sub

        Dim oReporte As New crLegajosConceptosMensualesPorPeriodoValido

        ' Connection and logon go to the first data source connection of the report before Refresh
        ' and VerifyDatabase touch the database.
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        oReporte.Refresh()
        oReporte.VerifyDatabase()

        'Parametros del reporte
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        ' Parameters are set only after Refresh, which on a Crystal ReportDocument discards
        ' earlier parameter values.
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        ' CODIGO is passed as the raw text; ValidaDatos has already confirmed that it parses as an
        ' Integer.
        oReporte.SetParameterValue("CODIGO", Me.txtCodigo.Text)

        'Muestra el reporte
        With frmReportesViewer
            ' Show is non-modal, so this handler returns while the report stays open in the
            ' viewer.
            .crv.ReportSource = oReporte
            .WindowState = FormWindowState.Maximized
            .Text = Me.Text & " - Valido"
            .Show()

        End With

    End Sub

    ''' <summary>
    ''' Stops at the first failing check, shows a message and focuses the offending field; checks
    ''' run in order: period, numeric code, existing code.
    ''' </summary>
    Private Function ValidaDatos() As Boolean

        ' GetAnioPeriodo and GetMesPeriodo are later called on this same text, and they rely on it
        ' having passed here.
        If Not PeriodoOk(Me.txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Return False
        End If

        ' The existence check below runs only after the code text parses as an Integer.
        If Not Integer.TryParse(Me.txtCodigo.Text, Nothing) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Return False
        End If

        ' EXISTE gets the parsed number, so "007" and "7" are checked as the same code 7.
        If Not oCONCEPTOS.EXISTE(Integer.Parse(Me.txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Empties the tab tables and restores captions without a count, then recomputes the totals.
    ''' </summary>
    Private Sub Limpiar()

        dtActivo.Rows.Clear()
        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtValido.Rows.Clear()

        TabControl1.TabPages.Item("TabPageActivo").Text = "Activo"
        TabControl1.TabPages.Item("TabPageImporte").Text = "Importe"
        TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje"
        TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio"
        TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad"
        TabControl1.TabPages.Item("TabPageMonto").Text = "Monto"
        TabControl1.TabPages.Item("TabPageIncluir").Text = "Incluir"
        TabControl1.TabPages.Item("TabPageValido").Text = "Valido"


        ' Totals are recomputed after the clears so they reflect the now empty tables.
        MuestraTotalesActivo()
        MuestraTotalesCantidad()
        MuestraTotalesImporte()
        MuestraTotalesIncluir()
        MuestraTotalesMonto()
        MuestraTotalesPorcentaje()
        MuestraTotalesPrecio()
        MuestraTotalesValido()

    End Sub

    ''' <summary>
    ''' The dialog receives year, month and code before ShowDialog; its own fields are read back
    ''' only when it was not cancelled.
    ''' </summary>
    Private Sub cmdNuevoActivo_Click(sender As Object, e As EventArgs) Handles cmdNuevoActivo.Click

        '
        '   chequeo de seguridad
        '
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        '
        '   valida datos
        '
        If Not ValidaDatos() Then Exit Sub

        With frmLegajosConceptosMensualesPorCodigoActivo
            .anio = GetAnioPeriodo(Me.txtPeriodo.Text)
            .mes = GetMesPeriodo(Me.txtPeriodo.Text)
            .codigo = Integer.Parse(Me.txtCodigo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Try
                    Dim fecha As Date = Date.Now
                    ' A single fecha value is used for the insert and for f_alta of the new row,
                    ' so both carry the same timestamp. Activo is True only for SelectedIndex 1;
                    ' index 2 (or 0) stores False.
                    oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Integer.Parse(Me.txtCodigo.Text), IIf(.txtActivo.SelectedIndex = 1, True, False), .txtComentarios.Text, fecha)

                    '
                    '   agrega un nuevo renglon al datatable de indices
                    '
                    Dim NewRow As DataRow = dtActivo.NewRow
                    NewRow("legajo") = Long.Parse(.txtLegajo.Text)
                    NewRow("nombre") = .txtNombre.Text
                    NewRow("activo") = IIf(.txtActivo.SelectedIndex = 1, True, False)
                    NewRow("comentarios") = .txtComentarios.Text
                    NewRow("f_alta") = fecha
                    ' A freshly added record has no modification date yet.
                    NewRow("f_modi") = DBNull.Value
                    dtActivo.Rows.Add(NewRow)
                    '
                    '   posiciona en el renglon recien agregado
                    '
                    bsActivo.Position = bsActivo.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages.Item("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"

                    Call MuestraTotalesActivo()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    ' The insert runs before the row is added, so an exception thrown while adding
                    ' the row arrives after the record is already written.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If    'de cancelado
            ' The dialog is closed and disposed whether or not it was cancelled; its default
            ' instance is created anew on the next access.
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Editing needs a current row; the dialog is prefilled from it.
    ''' </summary>
    Private Sub cmdModificarActivo_Click(sender As Object, e As EventArgs) Handles cmdModificarActivo.Click

        '
        '   chequeo de seguridad
        '
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        '
        '   valida datos
        '
        If Not ValidaDatos() Then Exit Sub

        If Me.dgActivo.CurrentRow Is Nothing Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorCodigoActivo
            .anio = GetAnioPeriodo(Me.txtPeriodo.Text)
            .mes = GetMesPeriodo(Me.txtPeriodo.Text)
            .codigo = Integer.Parse(Me.txtCodigo.Text)
            .txtLegajo.Text = Me.dgActivo.CurrentRow.Cells("dgcActivoLegajo").Value.ToString
            .txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Me.dgActivo.CurrentRow.Cells("dgcActivoLegajo").Value)
            ' True maps to index 1 and False to index 2, matching the reverse mapping used when
            ' saving.
            .txtActivo.SelectedIndex = IIf(Me.dgActivo.CurrentRow.Cells("dgcActivoActivo").Value, 1, 2)
            .txtComentarios.Text = Me.dgActivo.CurrentRow.Cells("dgcActivoComentarios").Value.ToString
            ' Legajo cannot be changed here, which keeps the grid value usable as the key for the
            ' Rows.Find below.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()

            If Not .cancelado Then
                Dim fecha As Date = Date.Now
                Try
                    ' Year and month come from the dialog, which were filled from the period text
                    ' above.
                    oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(Long.Parse(.txtLegajo.Text), .anio, .mes, Integer.Parse(Me.txtCodigo.Text), IIf(.txtActivo.SelectedIndex = 1, True, False), .txtComentarios.Text, fecha)

                    ' Rows.Find searches dtActivo by its primary key, the legajo of the current
                    ' grid row; only f_modi is stamped, f_alta keeps its original value.
                    Dim oFila As DataRow = dtActivo.Rows.Find(Me.dgActivo.CurrentRow.Cells("dgcActivoLegajo").Value)
                    oFila.Item("nombre") = .txtNombre.Text
                    oFila.Item("activo") = IIf(.txtActivo.SelectedIndex = 1, True, False)
                    oFila.Item("comentarios") = .txtComentarios.Text
                    oFila.Item("f_modi") = fecha

                    Call MuestraTotalesActivo()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If    'de cancelado
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Deletes every selected grid row, one at a time: database first, then the matching dtActivo
    ''' row.
    ''' </summary>
    Private Sub cmdBorrarActivo_Click(sender As Object, e As EventArgs) Handles cmdBorrarActivo.Click

        '
        '   chequio de seguridad
        '
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        '
        '   valida datos
        '
        If Not ValidaDatos() Then Exit Sub


        '
        '   borra renglon
        '
        If Me.dgActivo.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Button2 makes No the default answer; answering No leaves everything unchanged.
        If MessageBox.Show("Está seguro que desea eliminar " & Me.dgActivo.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

        Else
            ' The current row index is remembered so a nearby row can be selected after the
            ' removals.
            Dim indice As Integer = Me.dgActivo.CurrentRow.Index
            Try

                ' An exception stops the loop, leaving rows processed earlier already deleted from
                ' both database and table.
                For Each oFila As DataGridViewRow In Me.dgActivo.SelectedRows
                    oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(Long.Parse(oFila.Cells("dgcActivoLegajo").Value.ToString), GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Integer.Parse(Me.txtCodigo.Text))
                    dtActivo.Rows.Remove(dtActivo.Rows.Find(Long.Parse(oFila.Cells("dgcActivoLegajo").Value.ToString)))
                Next

                ' Example: 5 rows, current index 4, two deleted leaves 3 rows; 3 - 1 >= 4 is
                ' false, so the last row, index 2, becomes current. With no rows left, no cell is
                ' set.
                If Me.dgActivo.Rows.Count - 1 >= indice Then
                    Me.dgActivo.CurrentCell = dgActivo.Rows(indice).Cells(0)
                Else
                    If Me.dgActivo.Rows.Count > 0 Then
                        Me.dgActivo.CurrentCell = dgActivo.Rows(Me.dgActivo.Rows.Count - 1).Cells(0)
                    End If
                End If

                ' The count appears in the caption only while rows remain.
                If dtActivo.Rows.Count > 0 Then
                    TabControl1.TabPages.Item("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
                Else
                    TabControl1.TabPages.Item("TabPageActivo").Text = "Activo"
                End If

                Call MuestraTotalesActivo()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the "Valido" print, using the Activo report class and a " - Activo" title
    ''' suffix.
    ''' </summary>
    Private Sub cmdImprimirActivo_Click(sender As Object, e As EventArgs) Handles cmdImprimirActivo.Click


        '
        '   chequio de seguridad
        '
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        '
        '   valida datos
        '
        If Not ValidaDatos() Then Exit Sub

        Dim oReporte As New crLegajosConceptosMensualesPorPeriodoActivo

        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        oReporte.Refresh()
        oReporte.VerifyDatabase()

        'Parametros del reporte
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", Me.txtCodigo.Text)

        'Muestra el reporte
        With frmReportesViewer
            .crv.ReportSource = oReporte
            .WindowState = FormWindowState.Maximized
            .Text = Me.Text & " - Activo"
            .Show()

        End With

    End Sub

End Class
