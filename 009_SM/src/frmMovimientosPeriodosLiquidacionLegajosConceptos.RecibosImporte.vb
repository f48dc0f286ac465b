' Copies the concept lines of payroll receipts already generated for one period into the
' per-employee variable-concept tables. The four click handlers run the same flow and differ only
' in the target table and the column copied: IMPORTE, PORCENTAJE, PRECIO or CANTIDAD. Each handler
' checks the user's add permission, checks that the period is not closed, and checks the period
' and concept code typed on the form. It then asks in a modal dialog which concept types to import
' and asks for confirmation. For every chosen type it deletes the period's rows of that type from
' the target table and inserts fresh copies from LIQUIDACIONES_RECIBOS_CONCEPTOS, all in one
' transaction that is committed at the end.
Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports amounts. Without add permission the click does nothing and shows no message; every
    ''' other refusal below shows a message box and returns before anything is written.
    ''' </summary>
    Private Sub cmdImportarRecibosImporte_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportarRecibosImporte.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            ' Year, month and liquidation number are parsed out of txtPeriodo by GetAnioPeriodo,
            ' GetMesPeriodo and GetLiquidacionPeriodo; the same three helpers are called again
            ' inside every SQL statement below, so all statements act on this one period.
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPeriodo.Focus()
                Return
            End If

            ' The code must be numeric and an existing concept, yet the import SQL filters only by
            ' period and type, never by this code.
            If IsNumeric(txtCodigo.Text) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            ' An empty period description is treated as no period chosen, even when txtPeriodo
            ' passed PeriodoOk.
            If txtDescripcion_periodo.Text = "" Then
                MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Return
            End If

            Dim tipos As New List(Of Integer)

            ' The dialog is reached through its form name, VB's default instance; because it is
            ' disposed after each use, the next click gets a new instance with no checks left
            ' over.
            Dim f = frmPeriodosLiquidacionLegajosConceptos_tipos_concepto

            f.ShowDialog()

            Dim b_cancelado As Boolean

            ' cancelado is read after ShowDialog returns; when it is False, every checked row is
            ' turned into a concept type number.
            If f.cancelado = False Then
                b_cancelado = False

                For Each l As ListViewItem In f.ListView1.CheckedItems
                    ' Types are the 1-based positions of the checked rows, so the dialog must list
                    ' types in number order: checking the first and third rows gives tipos = {1,
                    ' 3}. Confirming with nothing checked leaves tipos empty, and the loop below
                    ' then runs zero times and commits an empty transaction.
                    tipos.Add(l.Index + 1)
                Next
            Else
                b_cancelado = True
            End If

            ' Disposal comes before the cancel test so the dialog is released on both paths; tipos
            ' already holds plain integers taken from it.
            f.Dispose()

            If b_cancelado = True Then Return

            f = Nothing

            ' Button2 makes No the default, so pressing Enter does not start the replacement.
            If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." + vbNewLine + vbNewLine +
                        "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()

                ' One transaction spans every type. If any statement throws, Commit is never
                ' reached, and disposing the connection at End Using rolls back the deletes and
                ' inserts already run, leaving the target table unchanged.
                Dim t As SqlClient.SqlTransaction = cn.BeginTransaction()

                For Each tipo In tipos
                    ' For each type the delete runs before the insert; in the reverse order it
                    ' would remove the rows just copied. Target rows are selected by looking up
                    ' their CODIGO in CONCEPTOS and comparing that concept's TIPO.
                    Using cmd As New SqlClient.SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE " +
                                            "WHERE ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " " +
                                            "AND MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " " +
                                            "AND LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " " +
                                            "AND EXISTS (SELECT * FROM CONCEPTOS WHERE CODIGO = " +
                                            " LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO AND TIPO = " + tipo.ToString + ")", t.Connection, t)

                        cmd.ExecuteNonQuery()
                    End Using

                    ' Copies every receipt line of the period whose own TIPO equals this type,
                    ' keeping legajo, code, description and amount. Each copy is stamped with a
                    ' fixed comment, today's date and the current user. The delete above chooses
                    ' rows by CONCEPTOS.TIPO, while this insert reads TIPO from the receipt row,
                    ' so the replaced set and the copied set line up only where the two agree.
                    Dim vsql As String = "INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, " +
                                            "IMPORTE, COMENTARIOS, F_ALTA, USUARIO) " +
                                            "SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, IMPORTE, 'Importado desde recibo', '" + Format(Date.Today, "yyyyMMdd") + "', @USUARIO " +
                                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " +
                                            "WHERE ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " " +
                                            "AND MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " " +
                                            "AND LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " " +
                                            "AND TIPO = " + tipo.ToString

                    Using cmd As New SqlClient.SqlCommand(vsql, t.Connection, t)
                        ' The user goes in as a parameter, and Nothing is stored as an empty
                        ' string; F_ALTA is built as eight-digit yyyyMMdd text, which SQL Server
                        ' reads the same way under any language setting.
                        cmd.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                        cmd.ExecuteNonQuery()
                    End Using
                Next

                ' Only after this call do the deletes and inserts for all chosen types become
                ' visible to other connections, all at once.
                t.Commit()
            End Using

            ' Runs after End Using, so the connection is already closed when codigo_mostrado is
            ' cleared and txtCodigo_LostFocus is invoked with this click's sender and e.
            codigo_mostrado = ""
            txtCodigo_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the amount import, but it rewrites LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE
    ''' and copies the receipt's PORCENTAJE column.
    ''' </summary>
    Private Sub cmdImportarRecibosPorcentaje_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportarRecibosPorcentaje.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            ' As above, the closed check runs on the period parsed from txtPeriodo before
            ' PeriodoOk is consulted.
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPeriodo.Focus()
                Return
            End If

            If IsNumeric(txtCodigo.Text) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If txtDescripcion_periodo.Text = "" Then
                MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Return
            End If

            Dim tipos As New List(Of Integer)

            Dim f = frmPeriodosLiquidacionLegajosConceptos_tipos_concepto

            f.ShowDialog()

            Dim b_cancelado As Boolean

            If f.cancelado = False Then
                b_cancelado = False

                For Each l As ListViewItem In f.ListView1.CheckedItems
                    ' Same 1-based mapping: a checked second row yields type 2.
                    tipos.Add(l.Index + 1)
                Next
            Else
                b_cancelado = True
            End If

            f.Dispose()

            If b_cancelado = True Then Return

            f = Nothing

            If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." + vbNewLine + vbNewLine +
                        "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()

                ' All types share this transaction, so a failure on a later type also undoes the
                ' earlier types.
                Dim t As SqlClient.SqlTransaction = cn.BeginTransaction()

                For Each tipo In tipos
                    ' Removes the period's percentage rows whose concept in CONCEPTOS has this
                    ' type, before they are rebuilt from the receipts.
                    Using cmd As New SqlClient.SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE " +
                                            "WHERE ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " " +
                                            "AND MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " " +
                                            "AND LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " " +
                                            "AND EXISTS (SELECT * FROM CONCEPTOS WHERE CODIGO = " +
                                            " LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO AND TIPO = " + tipo.ToString + ")", t.Connection, t)

                        cmd.ExecuteNonQuery()
                    End Using

                    ' Copies the receipt's PORCENTAJE for lines of this type; the comment, date
                    ' and user columns are filled as in the amount import.
                    Dim vsql As String = "INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, " +
                                            "PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) " +
                                            "SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PORCENTAJE, 'Importado desde recibo', '" + Format(Date.Today, "yyyyMMdd") + "', @USUARIO " +
                                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " +
                                            "WHERE ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " " +
                                            "AND MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " " +
                                            "AND LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " " +
                                            "AND TIPO = " + tipo.ToString

                    Using cmd As New SqlClient.SqlCommand(vsql, t.Connection, t)
                        cmd.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                        cmd.ExecuteNonQuery()
                    End Using
                Next

                ' Nothing is written permanently until this point.
                t.Commit()
            End Using

            ' Refreshes the form through the code field's handler once the import has committed.
            codigo_mostrado = ""
            txtCodigo_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same flow again, but it rewrites LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO from the receipt's
    ''' PRECIO column.
    ''' </summary>
    Private Sub cmdImportarRecibosPrecio_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportarRecibosPrecio.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPeriodo.Focus()
                Return
            End If

            If IsNumeric(txtCodigo.Text) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If txtDescripcion_periodo.Text = "" Then
                MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Return
            End If

            Dim tipos As New List(Of Integer)

            ' A new default instance of the type-selection dialog is shown, so earlier choices are
            ' not carried over.
            Dim f = frmPeriodosLiquidacionLegajosConceptos_tipos_concepto

            f.ShowDialog()

            Dim b_cancelado As Boolean

            If f.cancelado = False Then
                b_cancelado = False

                For Each l As ListViewItem In f.ListView1.CheckedItems
                    tipos.Add(l.Index + 1)
                Next
            Else
                b_cancelado = True
            End If

            f.Dispose()

            ' A cancelled dialog ends the click here, before the confirmation and with no database
            ' access.
            If b_cancelado = True Then Return

            f = Nothing

            If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." + vbNewLine + vbNewLine +
                        "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()

                Dim t As SqlClient.SqlTransaction = cn.BeginTransaction()

                For Each tipo In tipos
                    ' Deletes the period's price rows whose concept in CONCEPTOS has the selected
                    ' type; rows of types that were not chosen are kept.
                    Using cmd As New SqlClient.SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO " +
                                            "WHERE ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " " +
                                            "AND MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " " +
                                            "AND LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " " +
                                            "AND EXISTS (SELECT * FROM CONCEPTOS WHERE CODIGO = " +
                                            " LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO AND TIPO = " + tipo.ToString + ")", t.Connection, t)

                        cmd.ExecuteNonQuery()
                    End Using

                    ' Inserts one price row per matching receipt line, so a legajo with several
                    ' receipt lines of one code gets several rows.
                    Dim vsql As String = "INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, " +
                                            "PRECIO, COMENTARIOS, F_ALTA, USUARIO) " +
                                            "SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PRECIO, 'Importado desde recibo', '" + Format(Date.Today, "yyyyMMdd") + "', @USUARIO " +
                                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " +
                                            "WHERE ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " " +
                                            "AND MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " " +
                                            "AND LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " " +
                                            "AND TIPO = " + tipo.ToString

                    Using cmd As New SqlClient.SqlCommand(vsql, t.Connection, t)
                        cmd.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                        cmd.ExecuteNonQuery()
                    End Using
                Next

                ' A single commit covers every selected type.
                t.Commit()
            End Using

            ' The refresh call shares this click's sender and e.
            codigo_mostrado = ""
            txtCodigo_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same flow for quantities: it rewrites LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD from the
    ''' receipt's CANTIDAD column.
    ''' </summary>
    Private Sub cmdImportarRecibosCantidad_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportarRecibosCantidad.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPeriodo.Focus()
                Return
            End If

            If IsNumeric(txtCodigo.Text) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If txtDescripcion_periodo.Text = "" Then
                MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Return
            End If

            Dim tipos As New List(Of Integer)

            Dim f = frmPeriodosLiquidacionLegajosConceptos_tipos_concepto

            f.ShowDialog()

            Dim b_cancelado As Boolean

            If f.cancelado = False Then
                b_cancelado = False

                For Each l As ListViewItem In f.ListView1.CheckedItems
                    ' Each checked row adds its position plus one; unchecked rows add nothing.
                    tipos.Add(l.Index + 1)
                Next
            Else
                b_cancelado = True
            End If

            f.Dispose()

            If b_cancelado = True Then Return

            f = Nothing

            ' Answering No returns here, with nothing deleted.
            If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." + vbNewLine + vbNewLine +
                        "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()

                Dim t As SqlClient.SqlTransaction = cn.BeginTransaction()

                For Each tipo In tipos
                    ' Deletes this period's quantity rows whose concept in CONCEPTOS has this
                    ' type.
                    Using cmd As New SqlClient.SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD " +
                                            "WHERE ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " " +
                                            "AND MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " " +
                                            "AND LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " " +
                                            "AND EXISTS (SELECT * FROM CONCEPTOS WHERE CODIGO = " +
                                            " LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO AND TIPO = " + tipo.ToString + ")", t.Connection, t)

                        cmd.ExecuteNonQuery()
                    End Using

                    ' Copies CANTIDAD for the period's receipt lines of this type; the fixed
                    ' comment marks these rows as imported from receipts.
                    Dim vsql As String = "INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, " +
                                            "CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) " +
                                            "SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, CANTIDAD, 'Importado desde recibo', '" + Format(Date.Today, "yyyyMMdd") + "', @USUARIO " +
                                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " +
                                            "WHERE ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " " +
                                            "AND MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " " +
                                            "AND LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " " +
                                            "AND TIPO = " + tipo.ToString

                    Using cmd As New SqlClient.SqlCommand(vsql, t.Connection, t)
                        cmd.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                        cmd.ExecuteNonQuery()
                    End Using
                Next

                ' If any delete or insert threw before this point, disposing the connection rolls
                ' everything back.
                t.Commit()
            End Using

            ' Clears codigo_mostrado and reruns txtCodigo_LostFocus after the committed import, as
            ' the other three handlers do.
            codigo_mostrado = ""
            txtCodigo_LostFocus(sender, e)
        End If
    End Sub

End Class
