Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmMovimientosPeriodosGrabar
    ''' <summary>
    ''' Stays True unless every check in cmdGrabar_Click passes. Hide() ends the modal dialog
    ''' without disposing it, so the caller can still read this flag and the fields.
    ''' </summary>
    Public cancelado As Boolean = True

#Region "PRE PROCESO DE GRABAR"
    ''' <summary>
    ''' Muestra toda seleccionada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtLiquidacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiquidacion.GotFocus
        txtLiquidacion.SelectAll()

    End Sub
    ''' <summary>
    ''' Muestra toda seleccionada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtObservaciones_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservaciones.GotFocus
        txtObservaciones.SelectAll()

    End Sub
    ''' <summary>
    ''' Muestra toda seleccionada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()

    End Sub
    ''' <summary>
    ''' Solo acepta numeros
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtLiquidacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLiquidacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
    ''' <summary>
    ''' Solo acepta alfanumerico
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtObservaciones_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub
    ''' <summary>
    ''' Solo acepta numeros
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
    ''' <summary>
    ''' Solo acepta alfanumerico
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtGrupo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)

    End Sub


    ''' <summary>
    ''' Solo acepta alfanumerico
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub
    ''' <summary>
    ''' Cargar los tipos de liquidaciones existentes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmMovimientosPeriodos2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using CnT As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CnT.Open()
            ''LEER LOS TIPOS DE LIQUIDACIONES
            Using CmTipos As New SqlCommand("SELECT * FROM TIPOS_LIQUIDACION ORDER BY DESCRIPCION", CnT)
                Dim RsTipos As SqlDataReader
                RsTipos = CmTipos.ExecuteReader
                While RsTipos.Read
                    txtTipo.Items.Add(RsTipos.Item("descripcion").ToString)
                End While
                ' The reader is closed before the next command runs, because the connection allows
                ' only one open reader at a time.
                RsTipos.Close()
            End Using

            ''LEER LOS GRUPOS DE LIQUIDACIONES
            Using CmTipos As New SqlCommand("SELECT * FROM GRUPOS_LIQUIDACION ORDER BY DESCRIPCION", CnT)
                Dim RsTipos As SqlDataReader
                RsTipos = CmTipos.ExecuteReader
                While RsTipos.Read
                    txtGrupo.Items.Add(RsTipos.Item("descripcion").ToString)
                End While
                RsTipos.Close()
            End Using

            ''LEER LOS lugares de retencion
            Using CmTipos As New SqlCommand("SELECT LUGAR_RETENCION FROM LIQUIDACIONES GROUP BY LUGAR_RETENCION", CnT)
                ' GROUP BY lists each retention place already stored in LIQUIDACIONES once. The
                ' combo therefore offers earlier places, and a new one can still be typed.
                Dim RsTipos As SqlDataReader
                RsTipos = CmTipos.ExecuteReader
                While RsTipos.Read
                    txtLugar_retencion.Items.Add(RsTipos.Item("lugar_retencion").ToString)
                End While
            End Using

        End Using

    End Sub
    ''' <summary>
    ''' VALIDAR LOS DATOS DE LA LIQUIDACION CON RESPECTO A LA YA GRABADA
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The "0000/00" mask gives "yyyy/MM", and Mid$ is 1-based. For example, "2024/03" becomes
        ' "01/03/2024". IsDate reads this day-first string under the current culture.
        If IsDate("01" & "/" & Mid$(txtPeriodo.Text, 6, 2) & "/" & Mid$(txtPeriodo.Text, 1, 4)) = False Then 'Valido la fecha de vencimiento
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.SelectAll()
            Exit Sub

        End If

        If Trim(txtDescripcion.Text) = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.SelectAll()
            Exit Sub

        End If

        If IsDate(txtFecha_liquidacion.Text) = False Then
            MessageBox.Show("Fecha de liquidación incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_liquidacion.Focus()
            Exit Sub

        End If

        ' This compares two strings in "yyyy/MM" form. Because both are fixed-width and year
        ' first, "2024/04" > "2024/03" orders them the same way dates would. The default button is
        ' No.
        If Format(CDate(txtFecha_liquidacion.Text), "yyyy/MM") > txtPeriodo.Text Then
            If MessageBox.Show("El mes de Fecha de liquidación es posterior al período." & _
            "Ingnorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                 MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                txtFecha_liquidacion.Focus()
                Exit Sub

            End If

        End If

        ' The combo accepts free text, so a non-empty value is checked against the table further
        ' down.
        If txtTipo.Text = "" Then
            MessageBox.Show("Falta el tipo de liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.SelectAll()
            Exit Sub

        End If


        If txtGrupo.Text = "" Then
            MessageBox.Show("Falta el grupo de legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGrupo.SelectAll()
            Exit Sub

        End If


        If IsDate(txtFecha_retencion.Text) = False Then
            MessageBox.Show("Fecha inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_retencion.Focus()
            Exit Sub

        End If
        ''''''''''''VALIDA TIPO DE  liquidación

        If oTIPOS_LIQUIDACION.EXISTE(txtTipo.Text) = False Then
            MessageBox.Show("Tipo de liquidación inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.Focus()
            Exit Sub
        End If

        ''Se verifica la validez de la licencia
        If oDatosLicencia.TIPO_CONTOL_LICENCIA = "CONSTANTE" And txtPeriodo.Text > oDatosLicencia.CONST_FECHA_VENCE_CONSTANTE Then
            MessageBox.Show("La versión instalada ha caducado, por favor solicite una actualización.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        ''' Verificar la fecha de pago
        Dim FechaPago As Date
        ' "  /  /" is the text of the blank "00/00/0000" mask. A partly typed date is not blank,
        ' so it reaches TryParse and is rejected.
        If txtFecha_pago.Text <> "  /  /" Then
            If Date.TryParse(txtFecha_pago.Text, FechaPago) = False Then
                MessageBox.Show("Fecha de pago inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_pago.Focus()
                Exit Sub
            ElseIf FechaPago < txtFecha_liquidacion.Text Then
                MessageBox.Show("Fecha de pago no puede ser anterior a la fecha de liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_pago.Focus()
                Exit Sub
            End If
        Else
            ' A blank payment date is accepted only after the user confirms it, and No is the
            ' default button.
            If MessageBox.Show("No ha establecido la fecha de pago." & vbCrLf & vbCrLf & "Ignorar y continuar?",
                               "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        ' This is the only place the dialog reports success. Every earlier check exits before
        ' reaching it.
        cancelado = False
        Hide()

    End Sub
    ''' <summary>
    ''' Muestra toda seleccionada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtDescripcion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()

    End Sub
    ''' <summary>
    ''' Solo acepta alfanumerico
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        ' Typed letters go through KeyPressed in upper-case mode.
        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub
    ''' <summary>
    ''' Cancela y oculta el formulario
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Hide()


    End Sub
    ''' <summary>
    ''' Cambiar a dos espacios el numero de liquidacion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtLiquidacion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiquidacion.LostFocus
        If IsNumeric(txtLiquidacion.Text) Then
            ' This pads the number to two digits. For example, "7" becomes "07". MaxLength 2 keeps
            ' the value within Short.
            txtLiquidacion.Text = Format(Short.Parse(txtLiquidacion.Text), "00")
        End If

    End Sub
    ''' <summary>
    ''' Poner la fecha de retencion al ultimo dia del mes anterior al de liquidacion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtPeriodo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' A retention date is filled in only while the field is blank, so a date the user typed is
        ' never overwritten.
        If txtFecha_retencion.Text = "  /  /" Then
            If IsDate("01" & "/" & Mid$(txtPeriodo.Text, 6, 2) & "/" & Mid$(txtPeriodo.Text, 1, 4)) Then
                ' DateSerial with day 0 gives the last day of the month before the period. For
                ' example, "2024/03" gives 29/02/2024 and "2024/01" gives 31/12/2023.
                txtFecha_retencion.Text = Format(DateSerial(Integer.Parse(Mid$(txtPeriodo.Text, 1, 4)), Integer.Parse(Mid$(txtPeriodo.Text, 6, 2)), 0), "dd/MM/yyyy")
            End If

        End If


    End Sub

#Region "fecha retencion para el pago del mes anterior"
    ''' <summary>
    ''' Muestra toda seleccionada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtFecha_retencion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_retencion.GotFocus
        txtFecha_retencion.SelectAll()

    End Sub
    ''' <summary>
    ''' Solo acepta numeros
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtFecha_retencion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_retencion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
    ''' <summary>
    ''' Muestra toda seleccionada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtLugar_retencion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtLugar_retencion.SelectAll()

    End Sub
    ''' <summary>
    ''' Solo acepta alfanumerico
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtLugar_retencion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    ''' <summary>
    ''' This is the handler wired to the combo's KeyPress. It forces upper case like the description
    ''' field.
    ''' </summary>
    Private Sub txtLugar_retencion_KeyPress1(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtLugar_retencion.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub
    ''' <summary>
    ''' Verificar tipo existente de liquidacion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipo.SelectedIndexChanged
        ' A new connection is opened on every selection change.
        Using CnT As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CnT.Open()
            ''LEER LOS TIPOS DE LIQUIDACIONES
            Using CmTipos As New SqlCommand("SELECT * FROM TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", CnT)
                CmTipos.Parameters.AddWithValue("@DESCRIPCION", txtTipo.Text)
                Dim RsTipos As SqlDataReader
                RsTipos = CmTipos.ExecuteReader
                ' A matching row replaces the text with the description as stored. With no match,
                ' the text is left as typed.
                If RsTipos.Read Then
                    txtTipo.Text = RsTipos.Item("descripcion").ToString
                End If
                RsTipos.Close()

            End Using

        End Using

    End Sub

#End Region

#End Region

    Private Sub txtFecha_liquidacion_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_liquidacion.GotFocus
        ' The whole date is selected on focus so typing replaces it.
        txtFecha_liquidacion.SelectAll()
    End Sub

    Private Sub txtFecha_liquidacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_liquidacion.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtFecha_pago_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_pago.GotFocus
        txtFecha_pago.SelectAll()
    End Sub

    Private Sub txtFecha_pago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_pago.KeyPress
        ' Only digits are accepted; the mask supplies the slashes.
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
