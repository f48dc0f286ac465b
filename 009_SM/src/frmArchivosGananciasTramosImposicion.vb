' Maintains income-tax bracket rows in GANANCIAS_ESCALA90, each keyed by a PERIODO text of year,
' "/", two-digit month, plus a row number RENGLON. The period is built from the year typed in
' txtEjercicio and the second subitem of the item selected in lv, and choosing an item reloads
' that month's rows into dg. The buttons seed a year with zeroed rows, copy the previous year,
' delete a year, or edit one row through a modal form. Each action first checks permissions, then
' checks EjercicioInicializado. Every database call opens its own connection inside a Using block.
#Region "Options"
Option Explicit On
Option Strict On
Option Infer On
#End Region

#Region "Imports"
Imports System.Data.SqlClient

Imports BrimeLin
Imports QuaneVan

#End Region

Public Class frmArchivosGananciasTramosImposicion

    Private Sub txtEjercicio_GotFocus(sender As Object, e As EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEjercicio.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Leaving the year clears dg, and if the year is numeric it reselects the first item of lv so
    ''' the handler below reloads that month for the new year. Clearing first matters: if item 0
    ''' were already selected, setting Selected again would raise no change and dg would stay empty.
    ''' The handler ignores the clear, because no item is selected at that point.
    ''' </summary>
    Private Sub txtEjercicio_LostFocus(sender As Object, e As EventArgs) Handles txtEjercicio.LostFocus
        dg.DataSource = Nothing
        If IsNumeric(txtEjercicio.Text) Then
            lv.SelectedItems.Clear()
            lv.Items(0).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Places the form at the top-left corner and prefills the year from ANIO_ACTIVADO only when it
    ''' is nonzero.
    ''' </summary>
    Private Sub frmArchivosGananciasTramosImposicion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Top = 0
        Left = 0
        If ANIO_ACTIVADO <> 0 Then txtEjercicio.Text = ANIO_ACTIVADO.ToString
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        dg.DataSource = Nothing
        If lv.SelectedItems.Count = 0 Then Exit Sub

        FillDataGrid(0)
    End Sub

    ''' <summary>
    ''' Loads one month's rows and binds them to dg. A renglon of 0 leaves the default current row;
    ''' any other value makes that RENGLON current after the reload. For example, year 2024 and
    ''' subitem "03" query PERIODO "2024/03".
    ''' </summary>
    Private Sub FillDataGrid(renglon As Integer)
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn.Open()
            Using oDa As New SqlDataAdapter("SELECT * FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO ORDER BY HASTA", oConn)
                oDa.SelectCommand.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & lv.SelectedItems(0).SubItems(1).Text)
                Dim oDt As New DataTable
                oDa.Fill(oDt)
                ' Only the columns defined on dg are shown; the cell names used elsewhere
                ' (dgcHasta, dgcRenglon, etc.) depend on this.
                dg.AutoGenerateColumns = False
                ' The SQL orders by HASTA, but the view is re-sorted on RENGLON because
                ' DataView.Find searches the sort key. Since dg is bound to this same view, the
                ' index Find returns is also dg's row index.
                oDt.DefaultView.Sort = "RENGLON"
                dg.DataSource = oDt.DefaultView
                If renglon <> 0 Then
                    dg.CurrentCell = dg.Rows(oDt.DefaultView.Find(renglon)).Cells(0)
                End If
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Seeds a year with 12 months × 7 rows, 84 inserts in all, with every amount at zero and
    ''' periods "YYYY/01" through "YYYY/12". It is refused when any row already exists for the year,
    ''' and it asks for confirmation with No as the default button.
    ''' </summary>
    Private Sub cmdInicializarEjercicio_Click(sender As Object, e As EventArgs) Handles cmdInicializarEjercicio.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then
            Exit Sub
        End If

        If Not IsNumeric(txtEjercicio.Text) Then
            MessageBox.Show("Número de ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If

        If EjercicioInicializado() Then
            MessageBox.Show("El ejercicio ya está inicializado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea inicializar el ejercicio?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn.Open()

            For mes As Integer = 1 To 12
                For i As Integer = 1 To 7
                    ' RENGLON is concatenated from the loop counter, so only the integers 1 to 7
                    ' enter the SQL text; the period is passed as a parameter.
                    Using oCmm As New SqlCommand("INSERT INTO GANANCIAS_ESCALA90 (PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE) VALUES (@PERIODO, " & i & ", 0,0,0,0)", oConn)
                        oCmm.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(mes, "00"))
                        oCmm.ExecuteNonQuery()
                    End Using
                Next
            Next
        End Using
        MessageBox.Show("El ejercicio ha sido iniciliazado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Copies every month of the previous year into the typed year, keeping RENGLON and all
    ''' amounts; unlike initialization, it asks no confirmation. A source month with no rows inserts
    ''' nothing, so the new year can end up partial or empty.
    ''' </summary>
    Private Sub cmdImportarAnterior_Click(sender As Object, e As EventArgs) Handles cmdImportarAnterior.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then
            Exit Sub
        End If

        If Not IsNumeric(txtEjercicio.Text) Then
            MessageBox.Show("Número de ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If

        If EjercicioInicializado() Then
            MessageBox.Show("El ejercicio ya está inicializado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' For example, typing 2025 gives 2024, so "2024/01" is copied into "2025/01", and so on
        ' through month 12.
        Dim anterior As Integer = Integer.Parse(txtEjercicio.Text) - 1

        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn.Open()

            For mes As Integer = 1 To 12
                Using oCmm As New SqlCommand("INSERT GANANCIAS_ESCALA90 (PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE) SELECT @PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = '" & LTrim(anterior.ToString) & "/" & Format(mes, "00") & "'", oConn)
                    oCmm.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(mes, "00"))
                    oCmm.ExecuteNonQuery()
                End Using
            Next
        End Using
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Deletes all twelve months of the typed year in one statement, matching on the first four
    ''' characters of PERIODO, and requires delete permission rather than add permission.
    ''' </summary>
    Private Sub cmdEliminarDatos_Click(sender As Object, e As EventArgs) Handles cmdEliminarDatos.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then
            Exit Sub
        End If

        If Not IsNumeric(txtEjercicio.Text) Then
            MessageBox.Show("Número de ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If

        If Not EjercicioInicializado() Then
            MessageBox.Show("No hay datos en el ejercicio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn.Open()

            Using oCmm As New SqlCommand("DELETE FROM GANANCIAS_ESCALA90 WHERE LEFT(PERIODO, 4) = @EJERCICIO", oConn)
                oCmm.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)
                oCmm.ExecuteNonQuery()
            End Using
        End Using
        ' dg is unbound because the rows it showed no longer exist.
        dg.DataSource = Nothing

        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns True as soon as at least one row has a PERIODO starting with the typed year, so a
    ''' partly filled year also counts as initialized. It guards initialization and import against
    ''' duplicates, and deletion against an empty year.
    ''' </summary>
    Private Function EjercicioInicializado() As Boolean
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn.Open()

            Using oComm As New SqlCommand("SELECT COUNT(*) FROM GANANCIAS_ESCALA90 WHERE LEFT(PERIODO,4) = @EJERCICIO", oConn)
                oComm.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)
                Dim nroRegistro As Integer = CInt(oComm.ExecuteScalar)
                If nroRegistro > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Edits the current row of dg in a modal form prefilled with the row's values as two-decimal
    ''' text. When the form reports it was not cancelled, the parsed values are saved under the same
    ''' period and RENGLON, and the month is reloaded.
    ''' </summary>
    Private Sub cmdModificarTramo_Click(sender As Object, e As EventArgs) Handles cmdModificarTramo.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then
            Exit Sub
        End If

        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Seleccione un mes y el tramo antes de modificarlo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmArchivosGananciasTramosImposicionModificarTramo
            .txtHasta.Text = Format(CType(dg.CurrentRow.Cells("dgcHasta").Value, Decimal), "0.00")
            .txtMonto.Text = Format(CType(dg.CurrentRow.Cells("dgcMonto").Value, Decimal), "0.00")
            .txtPorcentaje.Text = Format(CType(dg.CurrentRow.Cells("dgcPorcentaje").Value, Decimal), "0.00")
            .txtExcedente.Text = Format(CType(dg.CurrentRow.Cells("dgcExcedente").Value, Decimal), "0.00")
            .ShowDialog()
            If Not .cancelado Then
                oGANANCIAS_ESCALA90.UPDATE(txtEjercicio.Text & "/" & lv.SelectedItems(0).SubItems(1).Text, CType(dg.CurrentRow.Cells("dgcRenglon").Value, Short), Decimal.Parse(.txtHasta.Text), Decimal.Parse(.txtMonto.Text), Decimal.Parse(.txtPorcentaje.Text), Decimal.Parse(.txtExcedente.Text))
                ' The RENGLON argument is read from the current row before FillDataGrid rebinds
                ' dg, so the edited row becomes current again after the reload.
                FillDataGrid(CType(dg.CurrentRow.Cells("dgcRenglon").Value, Short))
                MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            ' Disposing the default form instance means the next use of
            ' frmArchivosGananciasTramosImposicionModificarTramo gets a fresh instance.
            .Dispose()
        End With
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub
End Class
