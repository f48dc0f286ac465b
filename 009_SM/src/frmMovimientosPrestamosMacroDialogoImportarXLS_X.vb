' Shows a spreadsheet of loan movements, already read into a DataTable, for the user to check
' before saving. Load fills the list view with one item per row and builds a per-row error text.
' While doing so it counts the rows and adds up their amounts, in total and for rows with errors.
' The caller must set dt before the form loads. After the form hides, the caller reads cancelado
' to learn whether the user chose to save. The summary and error buttons show those counts and
' texts in separate dialogs.
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla

Public Class frmMovimientosPrestamosMacroDialogoImportarXLS_X
    ''' <summary>
    ''' Starts as True, and only cmdGrabar sets it to False. Any way of leaving other than that
    ''' button reports a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    Public dt As DataTable
    ''' <summary>
    ''' These four totals grow during Load and are never reset. They are read only by
    ''' cmdResumen_Click.
    ''' </summary>
    Dim total_importe As Decimal = 0
    Dim total_importe_incorrectos As Decimal = 0
    Dim cantidad_registros As Integer = 0
    Dim cantidad_registros_incorrectos As Integer = 0
    ''' <summary>
    ''' Collects one block of text per row with an error; if it is empty after Load, the errors
    ''' button stays hidden.
    ''' </summary>
    Dim sbErrores As New System.Text.StringBuilder

    Private Sub frmMovimientosPrestamosMacroDialogoImportarXLS_X_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '----------------------------------------------------------------------------------------------------------------------------------------
        sbErrores.Clear()
        '----------------------------------------------------------------------------------------------------------------------------------------

        Try
            ' Each column is read by name, so dt must have all of these columns. Any failed
            ' conversion, such as a null LEGAJO under CLng, jumps to the Catch. Rows added before
            ' that stay in the list, and the totals and the error button are left as they were.
            For Each FILA As DataRow In dt.Rows
                Dim lvi As ListViewItem

                lvi = lv.Items.Add("")
                lvi.SubItems.Add(Convert.ToString(lv.Items.Count + 1))
                lvi.SubItems.Add(FILA.Item("NUMERO_PRESTAMO").ToString)
                ' Long.MinValue marks a missing employee number, which is shown as an empty cell
                ' rather than as the number.
                If CLng(FILA.Item("LEGAJO")) <> Long.MinValue Then
                    lvi.SubItems.Add(FILA.Item("LEGAJO").ToString)
                Else
                    lvi.SubItems.Add("")
                End If
                lvi.SubItems.Add(FILA.Item("NOMBRE").ToString)
                lvi.SubItems.Add(Format(FILA.Item("IMPORTE"), "0.00"))
                lvi.SubItems.Add(FILA.Item("ERROR").ToString)
                If CLng(FILA.Item("LEGAJO_PAGADOR")) <> Long.MinValue Then
                    lvi.SubItems.Add(FILA.Item("LEGAJO_PAGADOR").ToString)
                    ' The paying employee's number and the text that oLEGAJOS.SELECT_NOMBRE
                    ' returns for it fill two cells, or both stay empty under the same marker
                    ' rule.
                    lvi.SubItems.Add(oLEGAJOS.SELECT_NOMBRE(CLng(FILA.Item("LEGAJO_PAGADOR"))))
                Else
                    lvi.SubItems.Add("")
                    lvi.SubItems.Add("")
                End If
                ' The status cell is left empty when the loan does not exist. Otherwise
                ' PRESTAMO_ACTIVO equal to 1 gives ACTIVO and any other value gives HISTORICO.
                If Convert.ToBoolean(FILA.Item("PRESTAMO_EXISTE")) = True Then
                    If Convert.ToInt16(FILA.Item("PRESTAMO_ACTIVO")) = 1 Then
                        lvi.SubItems.Add("ACTIVO")
                    Else
                        lvi.SubItems.Add("HISTORICO")
                    End If
                Else
                    lvi.SubItems.Add("")
                End If

                ' Image 0 marks a row with no error text and image 1 a row with one.
                If FILA.Item("ERROR").ToString = "" Then
                    lvi.ImageIndex = 0
                Else
                    lvi.ImageIndex = 1
                End If

                '----------------------------------------------------------------------------------------------------------------------------------------
                If FILA.Item("ERROR").ToString <> "" Then
                    sbErrores.Append("RENGLON # " & Convert.ToString(lv.Items.Count + 1))
                    sbErrores.Append(ControlChars.CrLf)
                    sbErrores.Append(FILA.Item("ERROR").ToString)
                    sbErrores.Append(ControlChars.CrLf)
                    sbErrores.Append("---------------------------------------------------------")
                    sbErrores.Append(ControlChars.CrLf & ControlChars.CrLf)

                    cantidad_registros_incorrectos += 1
                    ' Error rows are also added to the overall totals below, so the correct
                    ' figures are found later by subtraction.
                    total_importe_incorrectos += Convert.ToDecimal(FILA.Item("IMPORTE"))
                End If
                '----------------------------------------------------------------------------------------------------------------------------------------
                cantidad_registros += 1
                total_importe += Convert.ToDecimal(FILA.Item("IMPORTE"))
                '----------------------------------------------------------------------------------------------------------------------------------------
            Next
            '----------------------------------------------------------------------------------------------------------------------------------------
            If sbErrores.Length <> 0 Then
                cmdErrores.Visible = True
                MessageBox.Show("Se han encontrado excepciones en las cuales no se podrá hacer el descuento." & ControlChars.CrLf & ControlChars.CrLf & "Puede ver los detalles clickeando <Ver Errores>.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                cmdErrores.Visible = False
            End If
            '----------------------------------------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            oMessageBox.MostrarExepcion("No se pudo cargar todos los renglones de la planilla.", "Load", ex, "Verifique el formato.")
        End Try

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdResumen_Click(sender As Object, e As EventArgs) Handles cmdResumen.Click
        With frmMovimientosPrestamosMacroDialogoImportarXLS_X_DialogoResumen

            ' Correct values are derived, not counted. For example, 10 rows with 2 errors and
            ' amounts of 1500.00, of which 200.00 are in error, show 8 rows and 1300.00.
            .txtCantidad_registros_correctos.Text = cantidad_registros - cantidad_registros_incorrectos
            .txtCantidad_registros_incorrectos.Text = cantidad_registros_incorrectos
            .txtCantidad_registros.Text = cantidad_registros

            .txtTotal_importe_correctos.Text = Format(total_importe - total_importe_incorrectos, "0.00")
            .txtTotal_importe_incorrectos.Text = Format(total_importe_incorrectos, "0.00")
            .txtTotal_importe.Text = Format(total_importe, "0.00")

            .ShowDialog()
            ' These dialogs are the project's default form instances. Disposing them after each
            ' showing means the next click gets a new instance.
            .Dispose()
        End With
    End Sub

    Private Sub cmdErrores_Click(sender As Object, e As EventArgs) Handles cmdErrores.Click
        With frmMovimientosPrestamosMacroDialogoImportarXLS_X_DialogoErrores
            ' The whole error text is passed at once, in the order the rows were read.
            frmMovimientosPrestamosMacroDialogoImportarXLS_X_DialogoErrores.txtErrores.Text = sbErrores.ToString
            .ShowDialog()
            .Dispose()
        End With
    End Sub
End Class
