' Builds a fixed-width ASCII text export and offers a CUIL lookup on the form. GRABAR_TXT
' overwrites the file named in SaveFileDlg and writes one CRLF-terminated record per row of
' dtExportado, field by field in a fixed order. It then passes the same open writer to
' GRABAR_TXT_PRESTADORES, which appends one record per dtPrestadores row in the same column order,
' mostly from constants. FormateaRemuneracion right-aligns every amount. So SaveFileDlg.FileName
' and both tables must be filled before GRABAR_TXT runs. The txtCuil handlers look up a LEGAJOS
' row by the typed CUIL and show its legajo and name.
Imports System.IO
Imports System.Text
Imports LansaLin.clsObraSocial
Imports LansaLin.clsSindicato
Imports LansaLin.clsSituacionRevista
Imports GarvoTia.clsEstructuraEmpresas
Imports GarvoTia.clsLegajos
Imports GarvoTia.DSMemosMovimientos
Imports GarvoTia.DSMemosSucursales
Imports BrimeLin
Imports BrimeLin.clsConexiones
Imports Sylania_Mensajes_Pantalla
Imports Microsoft.Reporting.WinForms
Imports SM.DataSetLISTADOS_DDJJ_SICOSS
Partial Public Class frmListadosDeclaracionesJuradas931v42
    Inherits System.Windows.Forms.Form

    Private Sub GRABAR_TXT()
        ' False overwrites any existing file; ASCII encoding turns characters outside 7-bit ASCII,
        ' such as accented letters in names, into '?'.
        Using sw = New StreamWriter(SaveFileDlg.FileName, False, Encoding.ASCII)
        For Each row As REGISTROS931Row In dtExportado.Rows
            ' CUIL is written as stored, with no padding, so the width of every later column
            ' depends on the stored value having the expected length.
            sw.Write(row.CUIL)
            ' Pads then cuts to exactly 30 characters: a 10-character name gets 20 trailing
            ' spaces, and a 35-character name loses its last 5.
            sw.Write((row.NOMBRE & Space(30)).Substring(0, 30))
            If row.CONYUGE = True Then
                sw.Write("T")
            Else
                sw.Write("F")
            End If
            ' "00" gives 3 -> "03", but values of 100 or more print three digits and shift every
            ' following column.
            sw.Write(Format(row.CANTIDAD_HIJOS, "00"))
            sw.Write(Format(row.CODIGO_SITUACION, "00"))
            sw.Write(Format(row.CODIGO_CONDICION, "00"))
            sw.Write(Format(row.CODIGO_ACTIVIDAD, "000"))
            sw.Write(Format(row.CODIGO_ZONA, "00"))
            sw.Write(FormatConComa(row.PORCENTAJE_APORTE_ADICIONAL_SS, "00.00"))
            sw.Write(Format(row.CODIGO_CONTRATACION, "000"))
            ' The stored code is a string; Long.Parse turns "123" into "000123" and throws on
            ' empty or non-numeric text, which aborts the export.
            sw.Write(Format(Long.Parse(row.CODIGO_OBRA_SOCIAL), "000000"))
            sw.Write(Format(row.ADHERENTES_OS, "00"))
            ' Total remuneration takes a 12-character slot; the narrower amounts further on take
            ' 9.
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TOTAL, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION1, 12)) ' -> si tiene remuneracion positiva la informo en el campo 14 (NORMALES)
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO6, 9)) ' 1FB Aporte adiciona I.N.S.S.J P. (se deja por retrocompatibilidad)
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO4, 9))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO8, 9)) ' 1s72 Seguro de Vida Colectivo
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO5, 9))  ' 390 Contribuciones FSR->sujeta a reduccion
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO7, 9)) ' s871 Fondo de desempleo(art 10 Ley 22.250)
            sw.Write((row.LOCALIDAD & Space(50)).Substring(0, 50))
            sw.Write(FormateaRemuneracion(row.REMUNERACION2, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION3, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION4, 12))
            sw.Write(Format(row.CODIGO_SINIESTRADO, "00"))
            If row.CORRESPONDE_REDUCCION = True Then
                sw.Write("T")
            Else
                sw.Write("F")
            End If
            ' Column not fed from the row: always a zero amount in a 9-character slot.
            sw.Write(FormateaRemuneracion(0, 9))
            sw.Write(Format(row.TIPO_EMPLEADOR, "0"))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO9, 9))
            sw.Write("1")
            ' The three code/day pairs are written raw, with no padding, so their width is
            ' whatever the row holds.
            sw.Write(row.CODIGO_SITUACION_REVISTA1)
            sw.Write(row.DIA_SITUACION_REVISTA1)
            sw.Write(row.CODIGO_SITUACION_REVISTA2)
            sw.Write(row.DIA_SITUACION_REVISTA2)
            sw.Write(row.CODIGO_SITUACION_REVISTA3)
            sw.Write(row.DIA_SITUACION_REVISTA3)

            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO10, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO11, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO12, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO13, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO14, 12))
            ' Days worked go through the money formatter, so they carry two decimals right-aligned
            ' in 9 characters, matching the 31 written for prestadores.
            sw.Write(FormateaRemuneracion(row.DIAS_TRABAJADOS_MES, 9))
            sw.Write(FormateaRemuneracion(row.REMUNERACION5, 12))
            If row.TRABAJADOR_CONVENCIONADO = True Then
                sw.Write("1")
            Else
                sw.Write("0")
            End If
            sw.Write(FormateaRemuneracion(row.REMUNERACION6, 12))
            ' Single blank filler character that keeps the columns after it aligned.
            sw.Write(" ")
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO17, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO18, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION8, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION7, 12))
            sw.Write(Format(row.CANTIDAD_HORAS_EXTRAS, "000"))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO3, 12))
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO20, 12))
            sw.Write(FormateaRemuneracion(0, 9))

            sw.Write(FormateaRemuneracion(row.REMUNERACION9, 12))
            sw.Write(FormateaRemuneracion(row.PORCENTAJE_TAREA_DIFERENCIAL, 9))
            sw.Write(Format(row.HORAS_TRABAJADAS_MES, "000"))
            If row.SCVO = True Then
                sw.Write("1")
            Else
                sw.Write("0")
            End If

            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO24, 12)) '' AGREGADO POR EVENTO INICIA ACTIVIDAD CAMBIO
            sw.Write(FormateaRemuneracion(row.REMUNERACION_TIPO31, 12)) '' AGREGADO POR Ayuda por desempleo
            sw.Write(FormateaRemuneracion(row.REMUNERACION11, 12)) '' aporte voluntario JUBILATORIO ADICIONAL
            ' CRLF closes the record; the prestadores lines follow directly after the last
            ' employee line.
            sw.Write(vbCrLf)
        Next

        ' Prestadores are appended to the same file and must be written while the writer is still
        ' open.
        GRABAR_TXT_PRESTADORES(sw)

        sw.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Writes dtPrestadores rows in the employee column order, with fixed codes in most slots and
    ''' IMPORTE in the remuneration columns; CDec throws if IMPORTE is null or not numeric.
    ''' </summary>
    Public Sub GRABAR_TXT_PRESTADORES(ByVal sw As StreamWriter)
        For f As Integer = 0 To dtPrestadores.Rows.Count - 1
            Dim row As DataRow = dtPrestadores.Rows(f)

            ' CUIT is written unpadded, like the employee CUIL.
            sw.Write(row("CUIT").ToString)
            sw.Write((row("NOMBRE").ToString & Space(30)).Substring(0, 30)) ' nombre prestador
            sw.Write("F") ' conyuge   Si = T, No = F
            sw.Write(Format(0, "00")) ' cantidad de hijos
            sw.Write("01") 'condicion
            sw.Write("01") ' situacion
            ' Fixed activity code in the three-digit slot that CODIGO_ACTIVIDAD fills for
            ' employees.
            sw.Write("913")
            sw.Write("51") ' zona
            sw.Write("00,00") ' porcentaje de aporte adicional de la seguridad social
            sw.Write("008") ' codigo de contratacion
            sw.Write("000000") '  obra social
            sw.Write("00") ' cantidad de adherentes

            ' IMPORTE fills both the total and the first remuneration, and several later
            ' remuneration columns as well.
            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
            sw.Write(FormateaRemuneracion(0, 9))
            sw.Write(FormateaRemuneracion(0, 9))
            sw.Write(FormateaRemuneracion(0, 9))
            sw.Write(FormateaRemuneracion(0, 9))
            sw.Write(FormateaRemuneracion(0, 9))
            ' Locality is the constant "Misiones", padded to 50 characters like LOCALIDAD.
            sw.Write(("Misiones" & Space(50)).Substring(0, 50))
            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))

            sw.Write("00") ' codigo de siniestrado
            sw.Write("F") ' reduccion
            sw.Write(FormateaRemuneracion(0, 9))
            ' Constant employer type in the slot that TIPO_EMPLEADOR fills for employees.
            sw.Write("9")
            sw.Write(FormateaRemuneracion(0, 9))
            sw.Write("1")
            ' Fixed values for the three situation code/day pairs, each two characters wide.
            sw.Write("01")
            sw.Write("01")
            sw.Write("01")
            sw.Write("00")
            sw.Write("01")
            sw.Write("00")
            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write(FormateaRemuneracion(0, 12))
            ' 31 in the days-worked slot, formatted with two decimals like the employee value.
            sw.Write(FormateaRemuneracion(31, 9))
            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
            ' Constant for the convencionado flag; employee records write 1 or 0 here.
            sw.Write("0")
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write(" ")
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write("000")
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write(FormateaRemuneracion(0, 12))
            sw.Write(FormateaRemuneracion(0, 9))

            sw.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
            sw.Write(FormateaRemuneracion(0, 9))
            ' Zero hours worked and SCVO flag 0, in the same slots as the employee fields.
            sw.Write("000")
            sw.Write("0")
            sw.Write(FormateaRemuneracion(0, 12)) '' AGREGADO POR EVENTO INICIA ACTIVIDAD CAMBIO
            sw.Write(FormateaRemuneracion(0, 12)) '' AGREGADO POR Ayuda por desempleo
            sw.Write(FormateaRemuneracion(0, 12)) '' aporte voluntario
            sw.Write(vbCrLf)

        Next
        ' Closes the caller's writer, so nothing more can be written to the file after this call
        ' returns.
        sw.Close()
    End Sub

    ''' <summary>
    ''' Prepends len spaces to the formatted value and keeps the rightmost len characters. A
    ''' 7-character value with len 9 gets 2 leading spaces, and a value longer than len loses its
    ''' leftmost characters with no error.
    ''' </summary>
    Private Function FormateaRemuneracion(ByVal importe As Object, ByVal len As Integer) As String
        Return Strings.Right(Space(len) & FormatConComa(importe, "0.00"), len)
    End Function

    ''' <summary>
    ''' Only sets the cancelado field; the handler itself interrupts nothing.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
    End Sub

    ''' <summary>
    ''' Selecting all on focus makes typing replace the previous CUIL instead of appending to it.
    ''' </summary>
    Private Sub txtCuil_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuil.GotFocus
        txtCuil.SelectAll()
    End Sub

    Private Sub txtCuil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuil.KeyPress
        ' Enter runs the same lookup as leaving the field, so the lookup runs again when focus
        ' later moves away.
        If e.KeyChar = Chr(Keys.Return) Then
            txtCuil_LostFocus(sender, e)
        End If
    End Sub

    Private Sub txtCuil_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuil.LostFocus
        ' Opens a new connection for each lookup; both Using blocks dispose the connection and the
        ' command.
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("SELECT LEGAJO, NOMBRE FROM LEGAJOS WHERE CUIL = @CUIL", cnn)
                ' Strips the separators from a dashed CUIL: "20-12345678-9" gives "20" +
                ' "12345678" + "9" = "20123456789". Any other layout yields a key that will not
                ' match.
                cmd.Parameters.AddWithValue("@CUIL", Strings.Left(txtCuil.Text, 2) & Mid(txtCuil.Text, 4, 8) & Strings.Right(txtCuil.Text, 1))
                Dim rs As SqlClient.SqlDataReader = cmd.ExecuteReader
                ' Only the first matching row is used; with no match the name box is cleared.
                If rs.Read Then
                    txtNombre.Text = rs("legajo").ToString & " - " & rs("nombre").ToString
                Else
                    txtNombre.Text = ""
                End If
            End Using
        End Using
    End Sub

End Class
