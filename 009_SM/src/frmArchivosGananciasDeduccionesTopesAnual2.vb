' Dialog for adding or editing the yearly medical-expense cap of one fiscal year in
' GANANCIAS_TOPES_ANUALES. The caller sets parametro_ejercicio before showing it: if it is set,
' Load reads that year's row from SQL Server and locks the year field; if it is empty, a new year
' is entered. Saving checks the amount, rejects a year that already exists when adding, and then
' calls INSERT or UPDATE. Both buttons only hide the form, and the caller reads cancelado to learn
' whether a save happened.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.ComTypes
Imports BrimeLin.Module1
Imports BrimeLin


Public Class frmArchivosGananciasDeduccionesTopesAnual2

    ''' <summary>
    ''' Starts True, so any exit other than a successful save reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Empty means add a new record; a year value means edit that year's record.
    ''' </summary>
    Public parametro_ejercicio As String = ""

    Private Sub frmArchivosGananciasDeduccionesTopesAnual2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If parametro_ejercicio <> "" Then
            Using ConexionSQLServer As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                ConexionSQLServer.Open()
                Using Cmd_BuscarRegistro As SqlCommand = New SqlCommand("SELECT * FROM GANANCIAS_TOPES_ANUALES WHERE EJERCICIO = @ejercicio", ConexionSQLServer)
                    Cmd_BuscarRegistro.Parameters.AddWithValue("@ejercicio", parametro_ejercicio)
                    Using Registro As SqlDataReader = Cmd_BuscarRegistro.ExecuteReader
                        Registro.Read()
                        txtEjercicio.Text = Registro("ejercicio").ToString()
                        ' The "0.00" format shows the cap with two decimals, so 1500 is displayed
                        ' as "1500.00".
                        txtTope_gastos_medicos.Text = Format(Registro("gastos_medicos"), "0.00")
                        Registro.Close()
                    End Using
                End Using
            End Using
            ' The year identifies the record being edited, so it cannot be changed here.
            txtEjercicio.Enabled = False
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim tope As Decimal
        ' Empty or non-numeric text stops the save before any database call.
        If Not Decimal.TryParse(txtTope_gastos_medicos.Text, tope) Then
            MessageBox.Show("Valor incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTope_gastos_medicos.Focus()
            Exit Sub
        End If
        ' Duplicates are checked only when adding, because in edit mode the year is locked.
        If parametro_ejercicio = "" And oGANANCIAS_TOPES_ANUALES.EXISTE(txtEjercicio.Text) Then
            MessageBox.Show("Registro existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If
        If parametro_ejercicio = "" Then
            oGANANCIAS_TOPES_ANUALES.INSERT(txtEjercicio.Text, tope)
        Else
            oGANANCIAS_TOPES_ANUALES.UPDATE(txtEjercicio.Text, tope)
        End If
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub txtEjercicio_GotFocus(sender As Object, e As EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub


    Private Sub txtEjercicio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEjercicio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtTope_gastos_medicos_GotFocus(sender As Object, e As EventArgs) Handles txtTope_gastos_medicos.GotFocus
        txtTope_gastos_medicos.SelectAll()
    End Sub


    Private Sub txtTope_gastos_medicos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTope_gastos_medicos.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub


End Class
