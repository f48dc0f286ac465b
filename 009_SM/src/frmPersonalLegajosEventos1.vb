Option Explicit On
Imports System.Data.SqlClient
''' <summary>
''' Lists the events recorded for one legajo in a grid and lets the user add or delete them, with
''' each action gated by a permission check and followed by a grid reload.
''' </summary>
Public Class frmPersonalLegajosEventos1

    ''' <summary>
    ''' The caller sets this before the form loads; FillDG filters by it and both handlers use it as
    ''' the event key.
    ''' </summary>
    Public legajo As Long

    Private Sub frmLegajos71_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillDG()
    End Sub

    Private Sub cmdNuevoEvento_Click(sender As Object, e As EventArgs) Handles cmdNuevoEvento.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then
            ' This is the dialog's default instance; it hides itself rather than closing, so its
            ' text boxes and cancelado are still readable here until the .Close below.
            With frmPersonalLegajosEventos2
                .legajo = legajo
                .ShowDialog()
                If .cancelado Then
                Else
                    Try
                        ' The dialog has already validated the date with IsDate and checked it for
                        ' duplicates, so this only saves what was entered; any parse or database
                        ' error is caught below.
                        INSERT_LEGAJOS_EVENTOS(legajo, DateTime.Parse(.txtFecha.Text), .txtDetalle.Text)
                        FillDG()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                .Close()
            End With
        End If
    End Sub

    Private Sub cmdBorrarEvento_Click(sender As Object, e As EventArgs) Handles cmdBorrarEvento.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then
            If IsNothing(dgEventos.CurrentRow) Then Exit Sub
            If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Try
                ' Events are identified by legajo plus date, so the grid's date cell is enough to
                ' pick the row; its value is turned into text and parsed back into a DateTime.
                DELETE_LEGAJOS_EVENTOS(legajo, DateTime.Parse(dgEventos.CurrentRow.Cells("dgcFecha_evento").Value.ToString))
                FillDG()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub FillDG()
        Using oCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCon.Open()
            ' Newest events come first.
            Using mDataAdapter As New SqlDataAdapter("SELECT * FROM LEGAJOS_EVENTOS WHERE LEGAJO = " & legajo & " ORDER BY FECHA DESC", oCon)
                Dim mDataTable As New DataTable
                mDataAdapter.Fill(mDataTable)
                ' Keeps only the columns defined on the grid, so extra table fields from SELECT *
                ' do not appear.
                dgEventos.AutoGenerateColumns = False
                dgEventos.DataSource = mDataTable
            End Using
        End Using
    End Sub

End Class
