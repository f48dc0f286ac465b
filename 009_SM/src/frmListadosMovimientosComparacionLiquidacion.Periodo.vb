' Sets up the period selector of a liquidation comparison listing form and the lists of field
' definitions that the comparison uses. On load, when an active year exists, the period box is
' prefilled from the active globals and processed through the LostFocus handler, and the concept
' and roster fields are registered. The period can also be picked from the liquidation search
' dialog, opened either by the button or by F3 in the box. Both routes write the same
' year/month-liquidation text into txtPeriodo before focus moves on.
Imports BrareTor
Imports BrimeLin

Partial Public Class frmListadosMovimientosComparacionLiquidacion
    Inherits System.Windows.Forms.Form


    Private Sub frmListadosMovimientosComparacionLiquidacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pins the form to the top-left corner of its container on every load.
        Top = 0
        Left = 0
        ' A zero active year skips the prefill and both field registrations, so CamposConcepto and
        ' CamposPadron stay as they were when no period is active.
        If ANIO_ACTIVADO <> 0 Then
            ' DateSerial with day 0 yields the last day of the month before MES_ACTIVADO, so the
            ' shown month is one earlier. For example, year 2024, month 3 and liquidation 2 give
            ' 2024-02-29, shown as "2024/02-02".
            Me.txtPeriodo.Text = Format(DateSerial(ANIO_ACTIVADO, MES_ACTIVADO, 0), "yyyy/MM") & "-" & Format(LIQUIDACION_ACTIVADO, "00")
            ' Runs the LostFocus handler directly so the prefilled period is processed just as if
            ' the user had typed it and left the box.
            txtPeriodo_LostFocus(sender, e)

            ' Each concept field is added under a key equal to its own name, so entries can be
            ' looked up by that text. The Boolean and the .NET type are passed to
            ' cCamposComparacion with each name.
            CamposConcepto.Add(New cCamposComparacion("DESCRIPCION", True, GetType(System.String)), "DESCRIPCION")
            CamposConcepto.Add(New cCamposComparacion("TIPO", True, GetType(System.Byte)), "TIPO")
            CamposConcepto.Add(New cCamposComparacion("IMPORTE", True, GetType(System.Decimal)), "IMPORTE")
            CamposConcepto.Add(New cCamposComparacion("PORCENTAJE", True, GetType(System.Decimal)), "PORCENTAJE")
            CamposConcepto.Add(New cCamposComparacion("PRECIO", True, GetType(System.Decimal)), "PRECIO")
            CamposConcepto.Add(New cCamposComparacion("CANTIDAD", True, GetType(System.Decimal)), "CANTIDAD")
            CamposConcepto.Add(New cCamposComparacion("MONTO", True, GetType(System.Decimal)), "MONTO")

            ' Roster fields follow the same pattern: the key repeats the column name, and the type
            ' gives the value kind each column carries, such as dates for INGRESO and EGRESO.
            CamposPadron.Add(New cCamposComparacion("NOMBRE", True, GetType(System.String)), "NOMBRE")
            CamposPadron.Add(New cCamposComparacion("TIPO DOCUMENTO", True, GetType(System.String)), "TIPO DOCUMENTO")
            CamposPadron.Add(New cCamposComparacion("NUMERO DOCUMENTO", True, GetType(System.Int32)), "NUMERO DOCUMENTO")
            CamposPadron.Add(New cCamposComparacion("SEXO", True, GetType(System.String)), "SEXO")
            CamposPadron.Add(New cCamposComparacion("ESTADO CIVIL", True, GetType(System.String)), "ESTADO CIVIL")
            CamposPadron.Add(New cCamposComparacion("TITULO", True, GetType(System.String)), "TITULO")
            CamposPadron.Add(New cCamposComparacion("INGRESO", True, GetType(System.DateTime)), "INGRESO")
            CamposPadron.Add(New cCamposComparacion("EGRESO", True, GetType(System.DateTime)), "EGRESO")
            CamposPadron.Add(New cCamposComparacion("ANTIGUEDAD RECONOCIDA", True, GetType(System.Decimal)), "ANTIGUEDAD RECONOCIDA")
            CamposPadron.Add(New cCamposComparacion("CONDICION", True, GetType(System.String)), "CONDICION")
            CamposPadron.Add(New cCamposComparacion("CODIGO SITUACION", True, GetType(System.Int16)), "CODIGO SITUACION")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION SITUACION", True, GetType(System.String)), "DESCRIPCION SITUACION")
            CamposPadron.Add(New cCamposComparacion("ANTIGUEDAD", True, GetType(System.Int32)), "ANTIGUEDAD")
            CamposPadron.Add(New cCamposComparacion("CUIL", True, GetType(System.String)), "CUIL")
            CamposPadron.Add(New cCamposComparacion("REGIMEN JUBILATORIO", True, GetType(System.Int32)), "REGIMEN JUBILATORIO")
            CamposPadron.Add(New cCamposComparacion("CODIGO CATEGORIA", True, GetType(System.Int32)), "CODIGO CATEGORIA")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION CATEGORIA", True, GetType(System.String)), "DESCRIPCION CATEGORIA")
            CamposPadron.Add(New cCamposComparacion("FECHA CATEGORIA", True, GetType(System.DateTime)), "FECHA CATEGORIA")
            CamposPadron.Add(New cCamposComparacion("CODIGO CONVENIO", True, GetType(System.Int32)), "CODIGO CONVENIO")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION CONVENIO", True, GetType(System.String)), "DESCRIPCION CONVENIO")
            CamposPadron.Add(New cCamposComparacion("FUNCION", True, GetType(System.String)), "FUNCION")
            CamposPadron.Add(New cCamposComparacion("CODIGO PARTICION", True, GetType(System.Int16)), "CODIGO PARTICION")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION PARTICION", True, GetType(System.String)), "DESCRIPCION PARTICION")
            CamposPadron.Add(New cCamposComparacion("CODIGO AREA", True, GetType(System.Int16)), "CODIGO AREA")
            CamposPadron.Add(New cCamposComparacion("DESCRIPCION AREA", True, GetType(System.String)), "DESCRIPCION AREA")
            CamposPadron.Add(New cCamposComparacion("CORTE CONTROL", True, GetType(System.String)), "CORTE CONTROL")
            CamposPadron.Add(New cCamposComparacion("BASICO", True, GetType(System.Decimal)), "BASICO")
            CamposPadron.Add(New cCamposComparacion("NETO", True, GetType(System.Decimal)), "NETO")

        End If

    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting the whole text lets a newly typed period replace the old one instead of being
        ' inserted into it.
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 offers a keyboard route to the same search dialog, passing the KeyEventArgs on as
            ' plain EventArgs.
            Call cmdBuscarPeriodo_Click(sender, e)
        End If

    End Sub

    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        ' Uses the default instance of frmBuscarLiquidacion modally and reads its cancelado, anio,
        ' mes and liquidacion after the dialog closes.
        With frmBuscarLiquidacion
            .ShowDialog()
            If Not .cancelado Then
                ' Builds the same year/month-liquidation layout as the load prefill, with
                ' zero-padded month and liquidation. Year 2023, month 4 and liquidation 1 give
                ' "2023/04-01".
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                ' Focusing the box before SendTab makes the tab move start from txtPeriodo.
                txtPeriodo.Focus()
                SendTab()
            End If
        End With
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Every keystroke in the period box passes through KeyPressed in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
