Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' Annual income-tax deduction caps (medical expenses) per exercise; each row is created and
''' edited in frmArchivosGananciasDeduccionesTopesAnual2.
''' </summary>
Public Class frmArchivosGananciasDeduccionesTopesAnual1
    ''' <summary>
    ''' The grid is bound through this BindingSource, so after a reload Find and Position can put
    ''' the current row back on the exercise that was just added or edited.
    ''' </summary>
    Private bs As New BindingSource

    Private Sub frmArchivosGananciasDeduccionesTopesAnual1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        MostrarDataGrid()
    End Sub

    ''' <summary>
    ''' Each call reads every row into a new DataTable, newest exercise first. With
    ''' AutoGenerateColumns off, only the designer's columns show, and their DataPropertyName must
    ''' match EJERCICIO and GASTOS_MEDICOS.
    ''' </summary>
    Private Sub MostrarDataGrid()
        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT EJERCICIO, GASTOS_MEDICOS FROM GANANCIAS_TOPES_ANUALES ORDER BY EJERCICIO DESC", cn)
                da.Fill(dt)
            End Using
        End Using
        bs.DataSource = dt
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' Without the add permission for this screen, the button does nothing more.
        If Not QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - TOPES ANUALES") Then Exit Sub
        With frmArchivosGananciasDeduccionesTopesAnual2
            ' An empty parametro_ejercicio is what this screen passes for a new row; cmdModificar
            ' passes the selected exercise instead.
            .parametro_ejercicio = ""
            ' Reset before showing, so a dialog closed without accepting leaves the grid as it
            ' was.
            .cancelado = True
            .ShowDialog()
            If Not .cancelado Then
                ' The exercise is read from the dialog before the reload, because the grid is
                ' rebuilt and then searched for it.
                Dim ejercicio As String = .txtEjercicio.Text
                MostrarDataGrid()
                bs.Position = bs.Find("EJERCICIO", ejercicio)
            End If
            ' Disposing the default instance means the next use gets a fresh form, so values from
            ' this run don't carry over.
            .Dispose()
        End With
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If Not QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - TOPES ANUALES") Then Exit Sub
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("No ha seleccionado el ejercicio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim ejercicio As String = dg.CurrentRow.Cells("dgcEjercicio").Value.ToString
        With frmArchivosGananciasDeduccionesTopesAnual2
            .parametro_ejercicio = ejercicio
            .cancelado = True
            .ShowDialog()
            If Not .cancelado Then
                MostrarDataGrid()
                bs.Position = bs.Find("EJERCICIO", ejercicio)
            End If
            .Dispose()
        End With
    End Sub

    Private Sub dg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' A double-click on the header row has RowIndex -1 and opens nothing.
        If e.RowIndex >= 0 Then cmdModificar_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
