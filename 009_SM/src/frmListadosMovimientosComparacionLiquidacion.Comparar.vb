Imports System.ComponentModel
Imports SM.DSComparacionLiquidacion
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports BrimeLin

Partial Public Class frmListadosMovimientosComparacionLiquidacion
    Inherits System.Windows.Forms.Form

#Region " Windows Forms Designer generated code "

#End Region

  ''' <summary>
  ''' Prints the concept-modification report from the tables that the last comparison filled in
  ''' dsCompara. The report header pairs the reference period typed in txtPeriodo with the active
  ''' liquidation.
  ''' </summary>
  Private Sub cmdConceptosImprimirModificaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConceptosImprimirModificaciones.Click

    Dim report As New crComparacionLiquidacionModificacionesConceptos

    ' The description and comments of the active liquidation are fetched once, before the report
    ' is built, and are used only in the PERIODO_ACTUAL parameter.
    Dim LIQUIDACION_ACTIVA_descripcion As String = oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
    Dim LIQUIDACION_ACTIVA_comentario As String = oLIQUIDACIONES.SELECT_COMENTARIOS(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)

    report.SetDataSource(dsCompara)
    report.Refresh()
    report.VerifyDatabase()

    report.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
    report.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
    report.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
    ' The active-period text joins four parts: the active period, the liquidation number padded to
    ' two digits (3 becomes "03"), the description and the comments.
    report.SetParameterValue("PERIODO_ACTUAL", PERIODO_ACTIVO() & " - " & Format(LIQUIDACION_ACTIVADO, "00") & " - " & LIQUIDACION_ACTIVA_descripcion & " - " & LIQUIDACION_ACTIVA_comentario)

    frmReportesViewer.crv.ReportSource = report
    frmReportesViewer.WindowState = FormWindowState.Maximized
    frmReportesViewer.Text = "Alta de conceptos"
    frmReportesViewer.ShowDialog()

  End Sub

  ''' <summary>
  ''' This handler follows the same steps as the modifications print above, but uses the
  ''' concept-removal report and its window title.
  ''' </summary>
  Private Sub cmdConceptosImprimirBajas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConceptosImprimirBajas.Click

    Dim report As New crComparacionLiquidacionBajaConceptos

    Dim LIQUIDACION_ACTIVA_descripcion As String = oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
    Dim LIQUIDACION_ACTIVA_comentario As String = oLIQUIDACIONES.SELECT_COMENTARIOS(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)

    report.SetDataSource(dsCompara)
    report.Refresh()
    report.VerifyDatabase()

    report.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
    report.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
    report.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
    report.SetParameterValue("PERIODO_ACTUAL", PERIODO_ACTIVO() & " - " & Format(LIQUIDACION_ACTIVADO, "00") & " - " & LIQUIDACION_ACTIVA_descripcion & " - " & LIQUIDACION_ACTIVA_comentario)

    frmReportesViewer.crv.ReportSource = report
    frmReportesViewer.WindowState = FormWindowState.Maximized
    frmReportesViewer.Text = "Baja de conceptos"
    frmReportesViewer.ShowDialog()

  End Sub

  ''' <summary>
  ''' Changing the period unbinds every result grid, so results from an earlier comparison are never
  ''' shown against a different reference period. periodo_referencia is set only after a successful
  ''' comparison. If the user leaves the box with that same text, the grids and the description are
  ''' kept.
  ''' </summary>
  Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus

    If Not txtPeriodo.Text = periodo_referencia Then

      dgPadronAltas.DataSource = Nothing
      dgPadronBajas.DataSource = Nothing
      dgPadronModificaciones1.DataSource = Nothing
      dgPadronModificaciones2.DataSource = Nothing

      dgConceptos_altas1.DataSource = Nothing
      dgConceptos_altas2.DataSource = Nothing
      dgConceptos_bajas1.DataSource = Nothing
      dgConceptos_bajas2.DataSource = Nothing
      dgConceptos_modificaciones1.DataSource = Nothing
      dgConceptos_modificaciones2.DataSource = Nothing
      dgConceptos_modificaciones3.DataSource = Nothing

      If PeriodoOk(txtPeriodo.Text) Then

        txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

        ' The comments are appended after " - " only when they are not empty. SELECT_COMENTARIOS
        ' is called twice with the same arguments.
        If Not oLIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = "" Then
          txtDescripcion.Text = txtDescripcion.Text & " - " & oLIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
        End If

      End If

    End If

  End Sub

  Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Lets the user choose which legajo fields and concept fields are compared. The two checked
  ''' lists are filled in collection order, and on accept the checks are written back by position.
  ''' List index i maps to collection item i + 1, because the collections are indexed from 1.
  ''' Changes take effect on the next comparison and do not alter results already shown.
  ''' </summary>
  Private Sub CamposToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamposToolStripButton.Click

    Dim frm As frmListadosMovimientosComparacionLiquidacionSeleccionarCampos
    frm = frmListadosMovimientosComparacionLiquidacionSeleccionarCampos

    For Each ob As cCamposComparacion In CamposPadron
      frm.txtCamposLegajos.Items.Add(ob.Nombre, ob.Comparar)
    Next

    For Each ob As cCamposComparacion In CamposConcepto
      frm.txtCamposConceptos.Items.Add(ob.Nombre, ob.Comparar)
    Next

    frm.ShowDialog()

    If Not frm.cancelado Then

      For i As Integer = 0 To frm.txtCamposLegajos.Items.Count - 1
        CType(CamposPadron.Item(i + 1), cCamposComparacion).Comparar = frm.txtCamposLegajos.GetItemChecked(i)
      Next
      For i As Integer = 0 To frm.txtCamposConceptos.Items.Count - 1
        CType(CamposConcepto.Item(i + 1), cCamposComparacion).Comparar = frm.txtCamposConceptos.GetItemChecked(i)
      Next

    End If

    frm.Dispose()
    frm = Nothing

  End Sub

	Private Sub CompararToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompararToolStripButton.Click

    ' A liquidation cannot be compared with itself. All three parts of the period must equal the
    ' active year, month and liquidation for this rejection to apply.
    If GetAnioPeriodo(txtPeriodo.Text) = ANIO_ACTIVADO And GetMesPeriodo(txtPeriodo.Text) = MES_ACTIVADO And GetLiquidacionPeriodo(txtPeriodo.Text) = LIQUIDACION_ACTIVADO Then
      MessageBox.Show("Está intentando comparar contra la misma liquidación activa.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtPeriodo.Focus()
      Exit Sub
    End If

    If oLIQUIDACIONES.EXISTE_LIQUIDACIONES(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = False Then
      MessageBox.Show("Período inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtPeriodo.Focus()
      Exit Sub
    End If

    Dim fin As Boolean = False
    Dim fin2 As Boolean = False

    Dim SQLWHERE As String = "1 = 1"

    ' Both the active and the terminated checkboxes are ticked before the search opens, so by
    ' default the filter covers both groups.
    With frmBuscarLegajos1
      .chkActivos.Checked = True
      .chkBajas.Checked = True
      .ShowDialog()
      If Not .Cancelado Then
        SQLWHERE = .SQL_WHERE
      Else
        SQLWHERE = ""
      End If
      .Dispose()
    End With

    If Not SQLWHERE = "" Then

      ' A new dataset is created for each comparison, so rows from earlier runs never accumulate.
      ' This also means the per-code de-duplication in ApareoConceptos applies only within one
      ' run.
      dsCompara = New DSComparacionLiquidacion

      Using conBAJAS_PADRON As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim dtsBAJAS_PADRON As SqlClient.SqlDataReader
        Dim dtsALTAS_PADRON As SqlClient.SqlDataReader
        Dim drAltas As DSComparacionLiquidacion.ALTAS_PADRONRow
        Dim drBajas As DSComparacionLiquidacion.BAJAS_PADRONRow
        Dim drModificaciones1 As DSComparacionLiquidacion.MODIFICACIONES_PADRON1Row
        Dim drModificaciones2 As DSComparacionLiquidacion.MODIFICACIONES_PADRON2Row

        conBAJAS_PADRON.Open()

        '1.
        '***********************
        ' BAJAS DE CONCEPTOS
        '***********************
        Dim existe1 As Integer = 0

        ' This counts the reference-period receipts whose legajo passes the search filter. The
        ' filter text goes into an EXISTS subquery over LEGAJOS, and the period numbers are
        ' concatenated into the SQL.
        Dim SQL As String = "" & vbCrLf & _
         "         SELECT COUNT(*) " & vbCrLf & _
         "         FROM LIQUIDACIONES_RECIBOS " & vbCrLf & _
         "         WHERE " & vbCrLf & _
         "         ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & vbCrLf & _
         "         MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & vbCrLf & _
         "         LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " & vbCrLf & _
         "         EXISTS (SELECT * FROM LEGAJOS WHERE " & SQLWHERE & " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO)"

        Using com = New SqlClient.SqlCommand(SQL, conBAJAS_PADRON)
          existe1 = com.ExecuteScalar
        End Using

        '2.
        '***********************
        ' ALTAS DE CONCEPTOS
        '***********************
        Dim existe2 As Integer = 0

        ' This is the same count for the active liquidation. Together the two counts size the
        ' progress bar.
        SQL = "" & vbCrLf & _
         "         SELECT COUNT(*) " & vbCrLf & _
         "         FROM LIQUIDACIONES_RECIBOS " & vbCrLf & _
         "         WHERE " & vbCrLf & _
         "         ANIO = " & ANIO_ACTIVADO & " AND " & vbCrLf & _
         "         MES = " & MES_ACTIVADO & " AND " & vbCrLf & _
         "         LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND " & vbCrLf & _
         "         EXISTS (SELECT * FROM LEGAJOS WHERE " & SQLWHERE & " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO)"

        Using com = New SqlClient.SqlCommand(SQL, conBAJAS_PADRON)
          existe2 = com.ExecuteScalar
        End Using

        ' The maximum equals the total number of receipts in both periods. Each receipt adds one
        ' to progreso: an unmatched legajo adds 1, and a matched legajo adds 2 because it uses one
        ' row from each reader. For example, 4 reference receipts and 5 active receipts give a
        ' maximum of 9.
        Dim cantidad As Integer = existe1 + existe2

        frmProgreso.pb.Minimum = 0
        frmProgreso.pb.Maximum = cantidad
        frmProgreso.Show()
        frmProgreso.TopMost = True

        Dim progreso As Integer = 0

        Using COM_BAJAS_PADRON As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT LEGAJO, NOMBRE, TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], SEXO, ESTADO_CIVIL AS [ESTADO CIVIL], TITULO, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA AS [ANTIGUEDAD RECONOCIDA], CONDICION, CODIGO_SITUACION AS [CODIGO SITUACION], DESCRIPCION_SITUACION AS [DESCRIPCION SITUACION], ANTIGUEDAD, CUIL, DEJOS_REGJUB AS [REGIMEN JUBILATORIO], CODIGO_CATEGORIA AS [CODIGO CATEGORIA], DESCRIPCION_CATEGORIA AS [DESCRIPCION CATEGORIA], FECHA_CATEGORIA AS [FECHA CATEGORIA], CODIGO_CONVENIO AS [CODIGO CONVENIO], DESCRIPCION_CONVENIO AS [DESCRIPCION CONVENIO], FUNCION, CODIGO_PARTICION AS [CODIGO PARTICION], DESCRIPCION_PARTICION AS [DESCRIPCION PARTICION], CODIGO_AREA AS [CODIGO AREA], DESCRIPCION_AREA AS [DESCRIPCION AREA], CORTE_CONTROL AS [CORTE CONTROL], BASICO, NETO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " & SQLWHERE & " ORDER BY LEGAJO", conBAJAS_PADRON)
          dtsBAJAS_PADRON = COM_BAJAS_PADRON.ExecuteReader
        End Using

        Using COM_ALTAS_PADRON As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT LEGAJO, NOMBRE, TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], SEXO, ESTADO_CIVIL AS [ESTADO CIVIL], TITULO, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA AS [ANTIGUEDAD RECONOCIDA], CONDICION, CODIGO_SITUACION AS [CODIGO SITUACION], DESCRIPCION_SITUACION AS [DESCRIPCION SITUACION], ANTIGUEDAD, CUIL, DEJOS_REGJUB AS [REGIMEN JUBILATORIO], CODIGO_CATEGORIA AS [CODIGO CATEGORIA], DESCRIPCION_CATEGORIA AS [DESCRIPCION CATEGORIA], FECHA_CATEGORIA AS [FECHA CATEGORIA], CODIGO_CONVENIO AS [CODIGO CONVENIO], DESCRIPCION_CONVENIO AS [DESCRIPCION CONVENIO], FUNCION, CODIGO_PARTICION AS [CODIGO PARTICION], DESCRIPCION_PARTICION AS [DESCRIPCION PARTICION], CODIGO_AREA AS [CODIGO AREA], DESCRIPCION_AREA AS [DESCRIPCION AREA], CORTE_CONTROL AS [CORTE CONTROL], BASICO, NETO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & ANIO_ACTIVADO & " AND MES = " & MES_ACTIVADO & " AND LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND " & SQLWHERE & " ORDER BY LEGAJO", conBAJAS_PADRON)
          dtsALTAS_PADRON = COM_ALTAS_PADRON.ExecuteReader
        End Using

        If Not dtsBAJAS_PADRON.Read Then
          fin = True
        End If
        If Not dtsALTAS_PADRON.Read Then
          fin2 = True
        End If

        ' This merges the two legajo-sorted lists. A legajo only in the reference period goes to
        ' BAJAS_PADRON, a legajo only in the active period goes to ALTAS_PADRON, and a legajo in
        ' both has its fields and its concepts compared. For example, reference legajos 1 and 3
        ' and active legajos 2 and 3 give one removal (1), one addition (2) and one comparison
        ' (3).
        Do Until (fin Or fin2)

          If CType(dtsBAJAS_PADRON("legajo"), Long) < CType(dtsALTAS_PADRON("legajo"), Long) Then

            drBajas = dsCompara.BAJAS_PADRON.NewBAJAS_PADRONRow

            For i As Integer = 0 To dsCompara.BAJAS_PADRON.Columns.Count - 1
              ' Values are copied by column Caption. Every caption of BAJAS_PADRON must therefore
              ' be a column name or alias in the SELECT, or the reader throws.
              drBajas.Item(i) = dtsBAJAS_PADRON(dsCompara.BAJAS_PADRON.Columns(i).Caption)
            Next

            dsCompara.BAJAS_PADRON.Rows.Add(drBajas)

            progreso += 1

            If Not dtsBAJAS_PADRON.Read Then
              fin = True
            End If

          ElseIf CType(dtsBAJAS_PADRON("legajo"), Long) > CType(dtsALTAS_PADRON("legajo"), Long) Then

            drAltas = dsCompara.ALTAS_PADRON.NewALTAS_PADRONRow

            For i As Integer = 0 To dsCompara.ALTAS_PADRON.Columns.Count - 1
              drAltas.Item(i) = dtsALTAS_PADRON(dsCompara.ALTAS_PADRON.Columns(i).Caption)
            Next

            dsCompara.ALTAS_PADRON.Rows.Add(drAltas)

            progreso += 1

            If Not dtsALTAS_PADRON.Read Then
              fin2 = True
            End If

          Else

            '2. modificaciones de padron
            Dim ExisteModificacion As Boolean = False

            For Each o As cCamposComparacion In CamposPadron

              If o.Comparar And Not dtsBAJAS_PADRON(o.Nombre).ToString = dtsALTAS_PADRON(o.Nombre).ToString Then

                drModificaciones2 = dsCompara.MODIFICACIONES_PADRON2.NewMODIFICACIONES_PADRON2Row

                drModificaciones2.Item("legajo") = dtsALTAS_PADRON("legajo")
                drModificaciones2.Item("campo") = o.Nombre

                'fecha
                If o.Tipo = GetType(Date) Then
                  If Not IsDBNull(dtsALTAS_PADRON(o.Nombre)) Then
                    drModificaciones2.Item("valor_actual") = Format(dtsALTAS_PADRON(o.Nombre), "dd/MM/yyyy")
                  Else
                    drModificaciones2.Item("valor_actual") = ""
                  End If
                  If Not IsDBNull(dtsBAJAS_PADRON(o.Nombre)) Then
                    drModificaciones2.Item("valor_anterior") = Format(dtsBAJAS_PADRON(o.Nombre), "dd/MM/yyyy")
                  Else
                    drModificaciones2.Item("valor_anterior") = ""
                  End If
                Else
                  drModificaciones2.Item("valor_actual") = dtsALTAS_PADRON(o.Nombre).ToString
                  drModificaciones2.Item("valor_anterior") = dtsBAJAS_PADRON(o.Nombre).ToString
                End If

                dsCompara.MODIFICACIONES_PADRON2.Rows.Add(drModificaciones2)

                ExisteModificacion = True

              End If

            Next
            'si existe modificación

            If ExisteModificacion Then

              drModificaciones1 = dsCompara.MODIFICACIONES_PADRON1.NewMODIFICACIONES_PADRON1Row

              For i As Integer = 0 To dsCompara.MODIFICACIONES_PADRON1.Columns.Count - 1
                drModificaciones1.Item(i) = dtsALTAS_PADRON(dsCompara.MODIFICACIONES_PADRON1.Columns(i).Caption)
              Next

              dsCompara.MODIFICACIONES_PADRON1.Rows.Add(drModificaciones1)

            End If

            '3. modificaciones de conceptos
            ApareoConceptos(dtsBAJAS_PADRON("legajo"))

            ' A matched legajo consumes one row from each reader, hence the step of 2. Concepts
            ' are compared only for legajos present in both periods. Concepts of added or removed
            ' legajos appear in no concept table.
            progreso += 2

            If Not dtsBAJAS_PADRON.Read Then
              fin = True
            End If
            If Not dtsALTAS_PADRON.Read Then
              fin2 = True
            End If

          End If

          ' DoEvents lets the form repaint the progress bar while the loop is still running.
          frmProgreso.pb.Value = progreso
          Application.DoEvents()

        Loop

        ' Do...Loop While runs the body before calling Read, because the current row was read
        ' earlier and not yet used. The loop ends when Read returns False.
        If Not fin Then
          Do

            drBajas = dsCompara.BAJAS_PADRON.NewBAJAS_PADRONRow

            For i As Integer = 0 To dsCompara.BAJAS_PADRON.Columns.Count - 1
              drBajas.Item(i) = dtsBAJAS_PADRON(dsCompara.BAJAS_PADRON.Columns(i).Caption)
            Next

            dsCompara.BAJAS_PADRON.Rows.Add(drBajas)

            progreso += 1
            frmProgreso.pb.Value = progreso
            Application.DoEvents()

          Loop While dtsBAJAS_PADRON.Read
        End If

        ' These are the remaining active-period rows after the reference reader ran out. Each one
        ' is recorded as an added legajo.
        If Not fin2 Then
          Do

            drAltas = dsCompara.ALTAS_PADRON.NewALTAS_PADRONRow

            For i As Integer = 0 To dsCompara.ALTAS_PADRON.Columns.Count - 1
              drAltas.Item(i) = dtsALTAS_PADRON(dsCompara.ALTAS_PADRON.Columns(i).Caption)
            Next

            dsCompara.ALTAS_PADRON.Rows.Add(drAltas)

            progreso += 1
            frmProgreso.pb.Value = progreso
            Application.DoEvents()

          Loop While dtsALTAS_PADRON.Read
        End If


      End Using

      ' The progress form closes only after the connection is disposed and all rows have been
      ' added.
      frmProgreso.Close()
      frmProgreso.Dispose()

      dgPadronAltas.AutoGenerateColumns = False
      ' The added and removed legajo grids show the table's DefaultView sorted by NOMBRE.
      dsCompara.ALTAS_PADRON.DefaultView.Sort = "NOMBRE"
      dgPadronAltas.DataSource = dsCompara.ALTAS_PADRON.DefaultView

      dgPadronBajas.AutoGenerateColumns = False
      dsCompara.BAJAS_PADRON.DefaultView.Sort = "NOMBRE"
      dgPadronBajas.DataSource = dsCompara.BAJAS_PADRON.DefaultView

      dgPadronModificaciones1.AutoGenerateColumns = False
      ' Binding through the dataset with a DataMember, rather than to the table directly, lets the
      ' detail grid follow this grid's current row through the relation. The rows are sorted by
      ' column 2.
      dgPadronModificaciones1.DataSource = dsCompara
      dgPadronModificaciones1.DataMember = "MODIFICACIONES_PADRON1"
      dgPadronModificaciones1.Sort(dgPadronModificaciones1.Columns(2), ComponentModel.ListSortDirection.Ascending)

      ' Each detail grid is bound to its master's relation only when the master has rows: Mono
      ' cannot make the binding of a relation of an empty table.
      If dsCompara.MODIFICACIONES_PADRON1.Rows.Count > 0 Then
      dgPadronModificaciones2.AutoGenerateColumns = False
      dgPadronModificaciones2.DataSource = dsCompara
      ' A DataMember of the form "parent.relation" makes the grid show only the child rows of the
      ' parent grid's current row.
      dgPadronModificaciones2.DataMember = "MODIFICACIONES_PADRON1.MODIFICACIONES_PADRON1_MODIFICACIONES_PADRON2"
      End If

      dgConceptos_altas1.AutoGenerateColumns = False
      dgConceptos_altas1.DataSource = dsCompara
      dgConceptos_altas1.DataMember = "ALTAS_CONCEPTOS1"
      dgConceptos_altas1.Sort(dgConceptos_altas1.Columns(0), ComponentModel.ListSortDirection.Ascending)

      If dsCompara.ALTAS_CONCEPTOS1.Rows.Count > 0 Then
      dgConceptos_altas2.AutoGenerateColumns = False
      dgConceptos_altas2.DataSource = dsCompara
      dgConceptos_altas2.DataMember = "ALTAS_CONCEPTOS1.ALTAS_CONCEPTOS1_ALTAS_CONCEPTOS2"
      dgConceptos_altas2.Sort(dgConceptos_altas2.Columns(1), ComponentModel.ListSortDirection.Ascending)
      End If

      dgConceptos_bajas1.AutoGenerateColumns = False
      dgConceptos_bajas1.DataSource = dsCompara
      dgConceptos_bajas1.DataMember = "BAJAS_CONCEPTOS1"
      dgConceptos_bajas1.Sort(dgConceptos_bajas1.Columns(0), ComponentModel.ListSortDirection.Ascending)

      If dsCompara.BAJAS_CONCEPTOS1.Rows.Count > 0 Then
      dgConceptos_bajas2.AutoGenerateColumns = False
      dgConceptos_bajas2.DataSource = dsCompara
      dgConceptos_bajas2.DataMember = "BAJAS_CONCEPTOS1.BAJAS_CONCEPTOS1_BAJAS_CONCEPTOS2"
      dgConceptos_bajas2.Sort(dgConceptos_bajas2.Columns(0), ComponentModel.ListSortDirection.Ascending)
      End If

      ' Only the first concept-modification grid is bound here. The second and third are bound
      ' from the SelectionChanged handlers through RowFilter on DefaultView, not through a
      ' relation.
      dgConceptos_modificaciones1.AutoGenerateColumns = False
      dgConceptos_modificaciones1.DataSource = dsCompara
      dgConceptos_modificaciones1.DataMember = "MODIFICACIONES_CONCEPTOS1"
      dgConceptos_modificaciones1.Sort(dgConceptos_modificaciones1.Columns(0), ComponentModel.ListSortDirection.Ascending)

      ' The reference period is recorded only after a completed comparison. txtPeriodo_LostFocus
      ' compares against it to decide whether to clear the grids.
      periodo_referencia = txtPeriodo.Text

      MessageBox.Show("Comparación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End If

  End Sub

  Private Sub FiltroToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltroToolStripButton1.Click


  End Sub

End Class
