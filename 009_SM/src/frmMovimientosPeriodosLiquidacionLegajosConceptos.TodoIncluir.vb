' Copies a whole pay period's per-employee concept rows from a source period into the period typed
' in txtPeriodo, once for the INCLUIR table and once for the VALIDO table. Each handler runs the
' same chain: permission check, closed-period check, period-format check, a confirmation if the
' grid already holds rows, then a source period chosen in frmBuscarLiquidacion. The target
' period's rows are then deleted and the source rows re-inserted under the target keys on one
' connection. Afterwards the matching grid is reloaded.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Drawing.Printing
Imports BrimeLin.Module1
Imports BrimeLin.oLIQUIDACIONES
Imports QuaneVan
Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The permission, closed and format checks each exit quietly or with a message, so nothing
  ''' touches the database until all pass and the user picks a source period. The closed-period
  ''' lookup parses txtPeriodo before PeriodoOk validates it.
  ''' </summary>
  Private Sub cmdImportarPeriodoIncluirTodo_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoIncluirTodo.Click
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
    If SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
      MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If
    If PeriodoOk(txtPeriodo.Text) = False Then
      MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      txtPeriodo.Focus()
      Exit Sub
    End If
    ' dtIncluir is the grid's current data. Any row in it means the target period already has
    ' content that the DELETE below will wipe, so the default button is No.
    If dtIncluir.Rows.Count > 0 Then
      If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If
    End If
    With frmBuscarLiquidacion
      .ShowDialog()
      ' cancelado is read from the dialog after it closes. Only a confirmed choice exposes anio,
      ' mes and liquidacion to copy from.
      If .cancelado = False Then
        ' The same three-part key on both sides would delete the source rows before copying them.
        ' So a source whose year, month and liquidation all equal those parsed from txtPeriodo is
        ' refused. For example, source 2023/5/1 with target 2023/5/1 is rejected, while 2023/4/1
        ' is allowed.
        If frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text) Then
          MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
          ' Both statements share this one open connection and run in sequence. The delete must
          ' finish before the insert, so the target period starts empty.
          Using oCon As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oCon.Open()
            ' Clears every row of the target period, across all legajos and codes, not just the
            ' ones the source will replace.
            Using cmd As New SqlCommand("
                  DELETE 
                  FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR 
                  WHERE 
                  ANIO = @ANIO AND 
                  MES = @MES AND 
                  LIQUIDACION = @LIQUIDACION", oCon)
              cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
              cmd.ExecuteNonQuery()
            End Using
            ' Each source row is re-keyed to the target ANIO/MES/LIQUIDACION and stamped with the
            ' current time and user. F_MODI is left NULL as a fresh insert. For example, 3 source
            ' rows for 2023/4/1 become 3 rows for 2023/5/1, and the 5 rows the target held before
            ' are already gone. Because the DELETE has emptied the target period, the NOT EXISTS
            ' test finds no target rows when the statement starts.
            Dim cadena As String = "
                  INSERT 
                  INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR 
                  (
                  ANIO, 
                  MES, 
                  LIQUIDACION, 
                  LEGAJO, 
                  CODIGO, 
                  DESCRIPCION, 
                  INCLUIR, 
                  COMENTARIOS, 
                  F_ALTA, 
                  F_MODI, 
                  USUARIO
                  ) 
                  SELECT 
                  @ANIO,
                  @MES,
                  @LIQUIDACION,
                  LEGAJO,
                  CODIGO,
                  DESCRIPCION,
                  INCLUIR,
                  COMENTARIOS, 
                  @F_ALTA,
                  NULL, 
                  @USUARIO
                  FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR 
                  WHERE 
                  ANIO = @ANIO_DESDE AND 
                  MES = @MES_DESDE AND 
                  LIQUIDACION = @LIQUIDACION_DESDE AND 
                  NOT EXISTS (SELECT * 
                              FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR 
                              WHERE 
                              ANIO = @ANIO AND 
                              MES = @MES AND 
                              LIQUIDACION = @LIQUIDACION AND 
                              LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LEGAJO)"
            Using cmd As New SqlCommand(cadena, oCon)
              ' Target keys come from re-parsing txtPeriodo. The *_DESDE parameters carry the
              ' source key read from the dialog.
              cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
              cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
              cmd.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
              cmd.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
              cmd.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
              cmd.ExecuteNonQuery()
              cmd.ExecuteNonQuery()
            End Using
            ' Reloads the INCLUIR grid from the database so it shows the copied rows rather than
            ' the deleted ones.
            FillGridIncluir()
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
          End Using
        End If
      End If
      ' Runs whether the user cancelled, picked the same period, or completed the copy.
      .Dispose()
    End With
  End Sub

  ''' <summary>
  ''' Same flow as the INCLUIR handler, applied to LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO, the
  ''' VALIDO column and dtValido/FillGridValido. Changes to one handler usually need mirroring in
  ''' the other.
  ''' </summary>
  Private Sub cmdImportarPeriodoValidoTodo_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoValidoTodo.Click
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub
    If SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
      MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If
    If PeriodoOk(txtPeriodo.Text) = False Then
      MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      txtPeriodo.Focus()
      Exit Sub
    End If
    ' Prompts only when dtValido already has rows. An empty grid skips straight to choosing the
    ' source.
    If dtValido.Rows.Count > 0 Then
      If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If
    End If
    With frmBuscarLiquidacion
      .ShowDialog()
      If .cancelado = False Then
        If frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text) Then
          MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
          Using oCon As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oCon.Open()
            ' Removes all VALIDO rows of the target period before the copy.
            Using cmd As New SqlCommand("
                  DELETE 
                  FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO
                  WHERE 
                  ANIO = @ANIO AND 
                  MES = @MES AND 
                  LIQUIDACION = @LIQUIDACION", oCon)
              cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
              cmd.ExecuteNonQuery()
            End Using
            ' The subquery's table is aliased T, so the unaliased table name in its last condition
            ' binds to the outer source row. That compares the source legajo against target-period
            ' rows, which are empty after the DELETE.
            Dim cadena As String = "
                  INSERT 
                  INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO
                  (
                  ANIO, 
                  MES, 
                  LIQUIDACION, 
                  LEGAJO, 
                  CODIGO, 
                  DESCRIPCION, 
                  VALIDO, 
                  COMENTARIOS, 
                  F_ALTA, 
                  F_MODI, 
                  USUARIO
                  ) 
                  SELECT 
                  @ANIO,
                  @MES,
                  @LIQUIDACION,
                  LEGAJO,
                  CODIGO,
                  DESCRIPCION,
                  VALIDO,
                  COMENTARIOS, 
                  @F_ALTA,
                  NULL, 
                  @USUARIO
                  FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO 
                  WHERE 
                  ANIO = @ANIO_DESDE AND 
                  MES = @MES_DESDE AND 
                  LIQUIDACION = @LIQUIDACION_DESDE AND 
                  NOT EXISTS (SELECT * 
                              FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO AS T 
                              WHERE 
                              ANIO = @ANIO AND 
                              MES = @MES AND 
                              LIQUIDACION = @LIQUIDACION AND 
                              LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LEGAJO)"
            Using cmd As New SqlCommand(cadena, oCon)
              cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
              cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
              cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
              cmd.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
              cmd.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
              cmd.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
              ' A single execution copies the source rows into the target period.
              cmd.ExecuteNonQuery()
            End Using
            ' Refreshes the VALIDO grid from the database after the copy.
            FillGridValido()
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
          End Using
        End If
      End If
      ' Disposes the dialog on every path through the handler.
      .Dispose()
    End With
  End Sub
End Class
