' Shows and maintains, for the fiscal year typed in txtEjercicio, six deduction amounts for each
' of the twelve months, read through BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES by period keys of the
' form year, slash, two-digit month. The constructor builds a fixed twelve-row DataTable and binds
' it through a BindingSource to the grid. Later loads and clears only overwrite cells in those
' same rows. Editing one month opens frmArchivosGananciasDeduccionesTopes2 and then reloads.
' Copying replaces the year's data with the previous year's by direct SQL. Both write actions
' first check the user's modify permission.
Option Strict On
Option Explicit On

Imports BrimeLin.Module1
Imports System.Data.SqlClient

Public Class frmArchivosGananciasDeduccionesTopes1
    ''' <summary>
    ''' Holds exactly twelve rows, MES 1 to 12, created once in the constructor; other methods only
    ''' rewrite cells, so row count and order never change.
    ''' </summary>
    Dim dtDatos As DataTable
    ''' <summary>
    ''' Sits between the table and the grid so that, after a reload, the current row can be moved
    ''' with Find.
    ''' </summary>
    Dim bsDatos As BindingSource

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        dtDatos = New DataTable

        ' Columns are declared in upper case but addressed in lower case later; DataTable resolves
        ' column names case-insensitively when only one column matches.
        dtDatos.Columns.Add("MES", GetType(Int16))
        dtDatos.Columns.Add("DESCRIPCION_MES", GetType(String))
        dtDatos.Columns.Add("CUOTAS_MEDICAS", GetType(Decimal))
        dtDatos.Columns.Add("DONACIONES", GetType(Decimal))
        dtDatos.Columns.Add("SEGURO_VIDA", GetType(Decimal))
        dtDatos.Columns.Add("GASTOS_SEPELIO", GetType(Decimal))
        dtDatos.Columns.Add("INTERESES_HIPOTECARIOS", GetType(Decimal))
        dtDatos.Columns.Add("PERSONAL_DOMESTICO", GetType(Decimal))

        For m As Integer = 1 To 12
            Dim dtRow As DataRow = dtDatos.NewRow
            ' For m = 3 the description becomes "03 - " plus the text oTIPOS_MES returns for 3;
            ' value cells start as DBNull, so the grid shows blanks until a year is loaded.
            dtRow("mes") = m
            dtRow("descripcion_mes") = Format(m, "00") & " - " & BrimeLin.oTIPOS_MES.SELECT_DESCRIPCION(CType(m, Byte))
            dtRow("cuotas_medicas") = System.DBNull.Value
            dtRow("donaciones") = System.DBNull.Value
            dtRow("seguro_vida") = System.DBNull.Value
            dtRow("gastos_sepelio") = System.DBNull.Value
            dtRow("intereses_hipotecarios") = System.DBNull.Value
            dtRow("personal_domestico") = System.DBNull.Value

            dtDatos.Rows.Add(dtRow)
        Next

        bsDatos = New BindingSource
        bsDatos.DataSource = dtDatos
        dg.DataSource = bsDatos
    End Sub

    ''' <summary>
    ''' The grid loads at startup only when ANIO_ACTIVADO is nonzero; otherwise it stays blank until
    ''' the year box loses focus.
    ''' </summary>
    Private Sub frmArchivosGananciasDeduccionesPersonales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        If ANIO_ACTIVADO <> 0 Then
            txtEjercicio.Text = ANIO_ACTIVADO.ToString
            MostrarDataGrid()
        End If
    End Sub

    Private Sub txtEjercicio_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEjercicio.LostFocus
        Dim intejercicio As Integer
        ' Any text that is not an integer, including empty text, blanks the six value columns but
        ' keeps the month labels; any integer triggers a reload.
        If Not Integer.TryParse(txtEjercicio.Text, intejercicio) Then
            LimpiarDataGrid()
            Exit Sub
        End If

        MostrarDataGrid()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub txtEjercicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEjercicio.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Builds each period from the raw text-box text, so text T and month 7 give "T/07". Months
    ''' missing from the store are reset to DBNull, so values from a previously shown year never
    ''' linger. Each present month costs one existence check plus six separate reads.
    ''' </summary>
    Private Sub MostrarDataGrid()
        For Each dtRow As DataRow In dtDatos.Rows
            Dim periodo As String = txtEjercicio.Text & "/" & Format(dtRow("mes"), "00")
            If BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.EXISTE(periodo) Then
                dtRow("descripcion_mes") = Format(dtRow("mes"), "00") & " - " & BrimeLin.oTIPOS_MES.SELECT_DESCRIPCION(CType(dtRow("mes"), Byte))
                dtRow("cuotas_medicas") = BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.SELECT_CUOTAS_MEDICAS(periodo)
                dtRow("donaciones") = BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.SELECT_DONACIONES(periodo)
                dtRow("seguro_vida") = BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.SELECT_SEGURO_VIDA(periodo)
                dtRow("gastos_sepelio") = BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.SELECT_SEPELIO(periodo)
                dtRow("intereses_hipotecarios") = BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.SELECT_HIPOTECARIOS(periodo)
                dtRow("personal_domestico") = BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.SELECT_DOMESTICO(periodo)
            Else
                dtRow("descripcion_mes") = Format(dtRow("mes"), "00") & " - " & BrimeLin.oTIPOS_MES.SELECT_DESCRIPCION(CType(dtRow("mes"), Byte))
                dtRow("cuotas_medicas") = System.DBNull.Value
                dtRow("donaciones") = System.DBNull.Value
                dtRow("seguro_vida") = System.DBNull.Value
                dtRow("gastos_sepelio") = System.DBNull.Value
                dtRow("intereses_hipotecarios") = System.DBNull.Value
                dtRow("personal_domestico") = System.DBNull.Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' MES and DESCRIPCION_MES are left untouched, so the month labels survive a clear.
    ''' </summary>
    Private Sub LimpiarDataGrid()
        For Each dtRow As DataRow In dtDatos.Rows
            dtRow("cuotas_medicas") = System.DBNull.Value
            dtRow("donaciones") = System.DBNull.Value
            dtRow("seguro_vida") = System.DBNull.Value
            dtRow("gastos_sepelio") = System.DBNull.Value
            dtRow("intereses_hipotecarios") = System.DBNull.Value
            dtRow("personal_domestico") = System.DBNull.Value
        Next

    End Sub

    Private Sub cmdModificarRenglon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarRenglon.Click
        ' Without modify permission the handler returns without showing any message of its own.
        If Not QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES") Then Exit Sub

        Dim intAnioActivo As Integer
        If Not Integer.TryParse(txtEjercicio.Text, intAnioActivo) Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("No ha seleccionado el mes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The month number is saved before the dialog so the same row can be reselected after
        ' MostrarDataGrid rewrites the table.
        Dim mes As Int16 = CType(dg.CurrentRow.Cells("dgcNumero_mes").Value, Int16)

        ' Uses the form's default instance. parametro_mes must be set before ShowDialog, and
        ' Dispose afterwards makes the next access create a fresh instance.
        With frmArchivosGananciasDeduccionesTopes2
            .parametro_mes = txtEjercicio.Text & "/" & Format(dg.CurrentRow.Cells("dgcNumero_mes").Value, "00")
            .ShowDialog()

            If Not .cancelado Then
                MostrarDataGrid()
                ' Runs only when the dialog was not cancelled; Find on MES returns the index of
                ' the edited month, which restores the selection.
                bsDatos.Position = bsDatos.Find("MES", mes)
            End If

            .Dispose()
        End With
    End Sub

    Private Sub cmdCopiarEjercicioAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopiarEjercicioAnterior.Click
        If Not QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES") Then Exit Sub

        Dim intAnioActivo As Integer
        If Not Integer.TryParse(txtEjercicio.Text, intAnioActivo) Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        '----
        '---- Mensaje  Copiar
        '----
        If MessageBox.Show("Este proceso reemplazará cualquier dato existente en el ejercicio." & vbCrLf & vbCrLf & "Continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim intAnioAnterior As Integer
        ' For a parsed year N, data is copied from year N - 1.
        intAnioAnterior = intAnioActivo - 1

        '----
        '---- Eliminar y copiar
        '----
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' Each month is deleted and then refilled by INSERT…SELECT. If the previous year has
            ' no row for that month, nothing is inserted and the month ends empty, which matches
            ' the warning that existing data is replaced.
            For mes As Integer = 1 To 12
                Using cmd As New SqlCommand("DELETE FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cn)
                    cmd.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(mes, "00"))
                    cmd.ExecuteNonQuery()
                End Using

                Using cmd As New SqlCommand("INSERT GANANCIAS_TOPES_DEDUCCIONES (PERIODO, CUOTAS_MEDICAS, DONACIONES, SEGURO_VIDA, GASTOS_SEPELIO, INTERESES_HIPOTECARIOS, PERSONAL_DOMESTICO) " &
                                            "SELECT @PERIODO, CUOTAS_MEDICAS, DONACIONES, SEGURO_VIDA, GASTOS_SEPELIO, INTERESES_HIPOTECARIOS, PERSONAL_DOMESTICO " &
                                            "FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO_ANTERIOR", cn)
                    cmd.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(mes, "00"))
                    ' The target period uses the raw text, while the source period is built from
                    ' the parsed integer minus one; with N parsed and month 3 the source is N-1
                    ' followed by "/03".
                    cmd.Parameters.AddWithValue("@PERIODO_ANTERIOR", LTrim(intAnioAnterior.ToString) & "/" & Format(mes, "00"))
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using

        ' Reloads all twelve rows so the grid shows exactly what the copy left in the store.
        MostrarDataGrid()

        '----
        '---- Mensaje  Fin proceso
        '----
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
