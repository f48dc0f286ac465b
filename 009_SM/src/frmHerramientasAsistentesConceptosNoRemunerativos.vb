' Creates or overwrites a non-remunerative payroll concept from a single code and description. On
' save, the code comes from the textbox or, if that is blank, from the first free code in fixed
' ranges. The user is warned if settlement receipts from the last twelve months already use the
' code. The concept is then inserted or updated through oCONCEPTOS inside a transaction with fixed
' formula settings, and the form closes. The code textbox, the lookup button and the focus-loss
' handler keep txtDescripcion showing the stored description of the typed code.
Imports BrareTor.Comunes
Imports BrimeLin
Imports Melrilia_Tipos_SM
Public Class frmHerramientasAsistentesConceptosNoRemunerativos

    Private sueldo_minimo_vital_movil As Decimal
    Dim codigo_hs_sim As Integer
    Dim codigo_hs_50 As Integer
    Dim codigo_hs_100 As Integer
    Dim codigo_tarea_riesgosa As Integer
    Dim codigo_sac_serv_ex As Integer
    Dim codigo_subrogancia As Integer
    Dim codigo_subrogancia_no_rem As Integer

    Private Sub frmHerramientasAsistentesAdicionalesEspeciales_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Validates the period and code, warns about recent use, then writes the concept with either
    ''' INSERT_CONCEPTOS or UPDATE_CONCEPTOS. Any early Exit Sub leaves the form open with nothing
    ''' written.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' An empty active period stops the save, because PERIODO_ACTIVO() is also passed as the
        ' concept's starting period.
        If PERIODO_ACTIVO() = "" Then
            MessageBox.Show("El período no está estalbecido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim i_codigo As Integer
        Dim Sql As String

        ' A blank code is filled with the first code that oCONCEPTOS.EXISTE reports as absent,
        ' searching 160–199, then 300–399, then 2160–2199. For example, if 160 to 165 exist and
        ' 166 does not, 166 is chosen. If all three ranges are taken, the textbox stays empty and
        ' the TryParse below shows "Código inválido".
        If txtCodigo.Text = "" Then

            For i = 160 To 199

                If Not oCONCEPTOS.EXISTE(i) Then
                    txtCodigo.Text = i.ToString
                    Exit For
                End If

            Next

            If txtCodigo.Text = "" Then

                For i = 300 To 399

                    If Not oCONCEPTOS.EXISTE(i) Then
                        txtCodigo.Text = i.ToString
                        Exit For
                    End If

                Next

            End If

            If txtCodigo.Text = "" Then

                For i = 2160 To 2199

                    If Not oCONCEPTOS.EXISTE(i) Then
                        txtCodigo.Text = i.ToString
                        Exit For
                    End If

                Next

            End If

        End If

        ' TryParse also rejects typed text that is too large for an Integer, so no code outside
        ' that range reaches the database.
        If Not Integer.TryParse(txtCodigo.Text, i_codigo) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cmdGrabar.Enabled = True

        ' Months are compared as year*12+month. With the current month 3 of year Y, a row for
        ' month 4 of Y-1 gives (12Y+3)-(12(Y-1)+4)=11, which is under 12 and counted. A row for
        ' month 3 of Y-1 gives exactly 12 and is not counted. Rows with a later period give a
        ' negative difference and are also counted.
        Sql = "
      SELECT COUNT(*) 
      FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
      WHERE 
      CODIGO = @CODIGO AND 
      YEAR(GETDATE()) * 12 + MONTH(GETDATE()) - (ANIO * 12 + MES) < 12
      "
        ' This connection only reads the count and is closed before the write connection below is
        ' opened.
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand(Sql, cnn)

                cmd.Parameters.AddWithValue("@CODIGO", i_codigo)

                If CInt(cmd.ExecuteScalar) > 0 Then
                    ' Button2 is the default, so pressing Enter answers No, keeps the form open
                    ' and returns focus to the code.
                    If MessageBox.Show("El código fue recientemente utilizado en liquidaciones.Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        txtCodigo.Focus()
                        Exit Sub
                    End If
                End If
            End Using
        End Using

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            ' The existence check decides between insert and update. Both calls pass the same
            ' argument list, so a change to one must be copied to the other or the two paths will
            ' store different settings.
            If Not oCONCEPTOS.EXISTE(i_codigo) Then

                ' The transaction ties the insert to this connection. If INSERT_CONCEPTOS throws,
                ' Commit is never reached, and disposing the connection at End Using ends the
                ' transaction without committing it.
                Dim TRANS = cnn.BeginTransaction()

                ' Every setting is fixed except the description and chkSAC. The amount formula is
                ' PRECIO * CANTIDAD * PORCENTAJE / 100.00, the concept applies when MONTO <> 0,
                ' the percentage defaults to 100.00, and the daily value is IMPORTE / 30. The end
                ' period "9999/99" leaves the concept open-ended from the active period.
                oCONCEPTOS.INSERT_CONCEPTOS(TRANS,
                                             i_codigo,
                                             txtDescripcion_concepto.Text,
                                             "PRECIO * CANTIDAD * PORCENTAJE / 100.00",
                                             "MONTO <> 0",
                                              "SI",
                                              "",
                                              "0.00",
                                              "100.00",
                                              "IMPORTE / 30",
                                              "DIAST30",
                                                TiposConceptoENUM.Variable_remunerativo,
                                              chkSAC.Checked,
                                              TiposConceptoTCENUM.Variable_no_nemunerativo,
                                             True,
                                             "121",
                                             PERIODO_ACTIVO(),
                                              "9999/99",
                                              True,
                                              False,
                                             False,
                                              "",
                                              "ADICIONAL NO REMUNERATIVO GENERADO POR HERRAMIENTA ASISTENTE DE CONCEPTOS NO REMUNERATIVOS",
                                              DateTime.Now,
                                             TiposDejosEnum.Ninguno,
                                              TiposConceptoSicossEnum.Suma,
                                              True,
                                                False,
                                                False,
                                              False,
                                              False,
                                              False,
                                              False,
                                              False,
                                              False,
                                                True,
                                                False,
                                                TiposConceptoGananciaENUM.No_definido,
                                                False,
                                                "",
                                                "",
                                             "",
                                              New Collection,
                                              New Collection)

                TRANS.Commit()

            Else
                ' The update replaces all settings of the existing concept with this form's fixed
                ' values. This includes a concept chosen through the lookup button.
                Dim TRANS = cnn.BeginTransaction()

                oCONCEPTOS.UPDATE_CONCEPTOS(TRANS,
                                             i_codigo,
                                             txtDescripcion_concepto.Text,
                                             "PRECIO * CANTIDAD * PORCENTAJE / 100.00",
                                             "MONTO <> 0",
                                              "SI",
                                              "",
                                              "0.00",
                                              "100.00",
                                              "IMPORTE / 30",
                                              "DIAST30",
                                                TiposConceptoENUM.Variable_remunerativo,
                                              chkSAC.Checked,
                                              TiposConceptoTCENUM.Variable_no_nemunerativo,
                                             True,
                                             "121",
                                             PERIODO_ACTIVO(),
                                              "9999/99",
                                              True,
                                              False,
                                             False,
                                              "",
                                              "ADICIONAL NO REMUNERATIVO GENERADO POR HERRAMIENTA ASISTENTE DE CONCEPTOS NO REMUNERATIVOS",
                                              DateTime.Now,
                                             TiposDejosEnum.Ninguno,
                                              TiposConceptoSicossEnum.Suma,
                                              True,
                                                False,
                                                False,
                                              False,
                                              False,
                                              False,
                                              False,
                                              False,
                                              False,
                                                True,
                                                False,
                                                TiposConceptoGananciaENUM.No_definido,
                                                False,
                                                "",
                                                "",
                                             "",
                                              New Collection,
                                              New Collection)

                TRANS.Commit()

            End If

        End Using

        ' Only the concept row is written, so agreements, settlement types and fixed per-employee
        ' assignments still have to be linked elsewhere, as this message says.
        MessageBox.Show("Se generó el concepto en la tabla de conceptos. Recuerde que debe asociar los convenios y tipos de liquidación y/o legajos en coceptos fijos si corresponde.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Close()

    End Sub

    ''' <summary>
    ''' KeyPressed with Mayusculas is applied to each keystroke of the new concept's description.
    ''' </summary>
    Private Sub txtDescripcion_concepto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion_concepto.KeyPress

        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    ''' <summary>
    ''' The code field is limited to integer keystrokes, using the same helper as the description
    ''' field.
    ''' </summary>
    Private Sub txtCodigo_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' Opens the concept search dialog and copies the chosen code and its stored description into
    ''' this form.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click

        ' My.Forms returns the default instance. Because it is disposed at the end of this method,
        ' the next click gets a fresh dialog.
        Dim frm As frmBuscarConceptos1 = My.Forms.frmBuscarConceptos1

        frm.ShowDialog()

        If Not frm.cancelado Then

            txtCodigo.Text = frm.codigo.ToString

            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(frm.codigo)

            txtCodigo.Focus()

            ' Sending TAB moves focus out of txtCodigo. This fires txtCodigo_LostFocus, which
            ' looks up the description again for the same code.
            SendKeys.Send("{TAB}")

        End If

        frm.Close()
        frm.Dispose()

        frm = Nothing

    End Sub

    ''' <summary>
    ''' Refreshes the description whenever the code field loses focus.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus

        ' The description is cleared first, so a non-numeric or empty code leaves it blank and no
        ' stale text from the previous code remains.
        txtDescripcion.Text = ""

        Dim i_codigo As Integer

        If Integer.TryParse(txtCodigo.Text, i_codigo) Then
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(i_codigo)
        End If

    End Sub
End Class
