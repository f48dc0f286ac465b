' Loads the concept catalogue into the grid and sets how the form's edit boxes behave at the
' keyboard. FillGrid runs one query that joins each concept to its type, account, earnings type
' and first and last liquidated month. It binds the result through bsConceptos, sorted by CODIGO,
' and reselects the row for Codigo. Focus handlers select all text on entry. KeyPress handlers
' pass each key to Comunes.KeyPressed with a mode chosen per field. Leaving the code box zero-pads
' a numeric code.
Imports System.Net.Http
Imports System.IO.Compression
Imports System.Runtime.ConstrainedExecution
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    Private Sub FillGrid()

        ' Codigo is read once, before the grid is rebound, and this saved value decides which row
        ' is reselected after the refresh.
        Dim nCodigo = Codigo

        ' The CTE builds 'YYYY/MM' strings with zero-padded months, so MIN and MAX on the text
        ' follow calendar order: '2023/09' sorts before '2023/10', while unpadded '2023/9' would
        ' sort after it. The inner join drops concepts whose TIPO has no TIPOS_CONCEPTO row. The
        ' left joins keep concepts that have no account, no earnings type or no liquidations, and
        ' those columns come back NULL.
        Dim SQLQUery As String = "
         WITH RANGOS_LIQUIDADOS AS (
         SELECT 
              LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO,
              MIN(LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2)) AS PRIMER_MES_LIQUIDADO,
              MAX(LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2)) AS ULTIMO_MES_LIQUIDADO
          FROM LIQUIDACIONES_RECIBOS_CONCEPTOS
          GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO
         )
         SELECT 
             CONCEPTOS.CODIGO, 
             CONCEPTOS.DESCRIPCION, 
             TIPOS_CONCEPTO.DESCRIPCION AS TIPO, 
             CONCEPTOS.COMENTARIOS, 
             CONCEPTOS.CODIGO_CUENTA, 
             CUENTAS.DESCRIPCION AS DESCRIPCION_CUENTA, 
             TIPOS_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_GANANCIAS,
             CONCEPTOS.SAC,
             RANGOS_LIQUIDADOS.PRIMER_MES_LIQUIDADO,
             RANGOS_LIQUIDADOS.ULTIMO_MES_LIQUIDADO,
             CONCEPTOS.F_ALTA,
             CONCEPTOS.F_MODI,
             CONCEPTOS.USUARIO
         FROM CONCEPTOS
         INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = CONCEPTOS.TIPO
         LEFT JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA
         LEFT JOIN TIPOS_GANANCIAS ON TIPOS_GANANCIAS.TIPO = CONCEPTOS.TIPO_GANANCIAS
         LEFT JOIN RANGOS_LIQUIDADOS ON RANGOS_LIQUIDADOS.CODIGO = CONCEPTOS.CODIGO
         "

        ' The Using block disposes the connection; SqlDataAdapter.Fill opens and closes it by
        ' itself when it is passed closed.
        Using CONEXION As SqlConnection = New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Dim DATASTADAPTER As SqlDataAdapter = New SqlDataAdapter(SQLQUery, CONEXION)
            Dim DATATABLE As DataTable = New DataTable
            DATASTADAPTER.Fill(DATATABLE)
            bsConceptos.DataSource = DATATABLE
            ' Sorting the binding source makes its view order the grid's row order, which the Find
            ' index below relies on.
            bsConceptos.Sort = "CODIGO"
            dg.DataSource = bsConceptos

            ' Zero means no code to restore, so the grid keeps its default current cell.
            If nCodigo <> 0 Then

                ' Find returns a position in the sorted view of bsConceptos; because dg is bound
                ' to that same source, the position is also the grid row index.
                dg.CurrentCell = dg.Rows(bsConceptos.Find("CODIGO", CLng(nCodigo))).Cells(0)
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets the first keystroke replace the old value; the
    ''' handlers for description and date-range boxes below do the same.
    ''' </summary>
    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtDescripcion_GotFocus(sender As Object, e As EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtVigencia1_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtVigencia2_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    ''' <summary>
    ''' Code and range boxes use the Entero mode, description uses Mayusculas, and the formula,
    ''' message and resolution boxes use Otros.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtFormula_cantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFormula_cantidad.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFormula_importe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFormula_importe.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFormula_incluir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFormula_incluir.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFormula_porcentaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFormula_porcentaje.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFormula_precio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFormula_precio.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFormula_valida_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFormula_valido.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtMensaje_valida_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMensaje_valido.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtVigencia1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtVigencia2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHasta.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtResolucion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolucion.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        ' A numeric entry such as "42" becomes "0042"; text that is not numeric is left as typed.
        If IsNumeric(txtCodigo.Text) Then txtCodigo.Text = Format(Long.Parse(txtCodigo.Text), "0000")
    End Sub

End Class
