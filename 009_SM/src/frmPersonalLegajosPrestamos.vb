' Lists, adds, edits, deletes and toggles the active state of the loan records tied to one legajo,
' shown in the grid dg. FillDataGrid reloads the grid from the database, and each action reloads
' it afterwards so the grid matches the stored rows. The caller must set the public legajo field
' before the form loads. The add and edit buttons both use the default instance of
' frmPersonalLegajosPrestamosNuevo, read its fields once it closes, and pass them to the INSERT,
' UPDATE and DELETE helpers in the imported modules.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports BRIMELIN.oLEGAJOS
Imports BRIMELIN.Module1

Public Class frmPersonalLegajosPrestamos

    ''' <summary>
    ''' Id whose loans are listed; it filters the grid query and goes to every helper call. If it is
    ''' left unset, the query filters on LEGAJO = 0.
    ''' </summary>
    Public legajo As Long

    Private Sub frmPersonalLegajosPrestamos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The activate button is shown only when the loaded grid has at least one row, since it
        ' acts on the current row.
        cmdActivar.Visible = False
        FillDataGrid()
        If dg.Rows.Count > 0 Then
            cmdActivar.Visible = True
        Else
            cmdActivar.Visible = False
        End If

    End Sub
    Private Sub FillDataGrid()
        Using conDatos As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            conDatos.Open()
            Dim dt As New DataTable
            ' The LEFT JOIN keeps loans whose payer is null or has no LEGAJOS row; their
            ' NOMBRE_PAGADOR comes back null. Rows are sorted newest first by FECHA_ALTA.
            Dim da As New SqlDataAdapter("SELECT " & _
                                         "LEGAJOS_PRESTAMOS_MACRO.NUMERO_PRESTAMO, " & _
                                         "LEGAJOS_PRESTAMOS_MACRO.ACTIVO, " & _
                                         "LEGAJOS_PRESTAMOS_MACRO.FECHA_ALTA, " & _
                                         "LEGAJOS_PRESTAMOS_MACRO.LEGAJO_PAGADOR, " & _
                                         "LEGAJOS.NOMBRE AS NOMBRE_PAGADOR, " & _
                                         "LEGAJOS_PRESTAMOS_MACRO.COMENTARIOS " & _
                                         "FROM LEGAJOS_PRESTAMOS_MACRO " & _
                                         "LEFT JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_PRESTAMOS_MACRO.LEGAJO_PAGADOR " & _
                                         "WHERE LEGAJOS_PRESTAMOS_MACRO.LEGAJO = " & legajo & " " & _
                                         "ORDER BY FECHA_ALTA DESC", conDatos)
            da.Fill(dt)
            ' Replacing DataSource drops the previous rows, so callers must not hold a row
            ' reference across this call.
            dg.DataSource = dt
        End Using
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' frmPersonalLegajosPrestamosNuevo is the form's default instance; the cancelado flag it
        ' sets tells whether the user confirmed.
        With frmPersonalLegajosPrestamosNuevo
            .legajo = legajo
            .ShowDialog()
            If Not .cancelado Then

                Dim legajo_pagador As Long
                ' A blank payer becomes Long.MinValue, the value passed to the helpers when no
                ' payer is given.
                If .txtLegajo_pagador.Text <> "" Then legajo_pagador = Long.Parse(.txtLegajo_pagador.Text) Else legajo_pagador = Long.MinValue
                Dim fecha_alta As Date
                ' Text that IsDate rejects, such as the mask placeholder "__/__/____", becomes
                ' Date.MinValue.
                If IsDate(.txtFecha_alta.Text) Then fecha_alta = Date.Parse(.txtFecha_alta.Text) Else fecha_alta = Date.MinValue
                Try

                    Using conDatos As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                        conDatos.Open()
                        Using Tx As SqlTransaction = conDatos.BeginTransaction
                            ' New loans are always created with the active flag set to True.
                            INSERT_PRESTAMOS_MACRO(legajo, .txtNumero_prestamo.Text, fecha_alta, legajo_pagador, True, .txtComentarios.Text)
                            Using cmp As New SqlCommand("SELECT * FROM PLANILLAS_PRESTAMOS_MACRO WHERE PRESTAMO = @PRESTAMO", conDatos)
                                cmp.Parameters.AddWithValue("@PRESTAMO", .txtNumero_prestamo.Text)
                                cmp.Transaction = Tx

                            End Using
                        End Using
                    End Using

                    FillDataGrid()
                    cmdActivar.Visible = True
                    ' After the reload, this finds the row with the new loan number and makes it
                    ' current, which also updates the activate button's caption. If several rows
                    ' match, the last one wins.
                    For Each row As DataGridViewRow In dg.Rows
                        If row.Cells("dgcNumero_prestamo").Value.ToString = .txtNumero_prestamo.Text Then
                            dg.CurrentCell = row.Cells("dgcNumero_prestamo")
                        End If
                    Next
                    MessageBox.Show("El registro ha sido actgualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            ' Closing and disposing the default instance makes the next use of
            ' frmPersonalLegajosPrestamosNuevo create a new form with empty fields.
            .Close()
            .Dispose()

        End With

    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If Not IsNothing(dg.CurrentRow) Then
            Using conDatos As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                conDatos.Open()
                ' Deletion is blocked when any row in PLANILLAS_PRESTAMOS_MACRO uses this loan
                ' number. The check runs before the user is asked to confirm. For example, a count
                ' of 3 shows the error and exits.
                Using cmp As New SqlCommand("SELECT COUNT(*) FROM PLANILLAS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = @NUMERO_PRESTAMO", conDatos)
                    cmp.Parameters.AddWithValue("@NUMERO_PRESTAMO", dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString)
                    If CLng(cmp.ExecuteScalar) > 0 Then
                        MessageBox.Show("No se puede eliminar el registro, se encontraron movimientos de prestamos con este número de operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End Using
            End Using
            ' Any answer other than No goes ahead. Button2 (No) is the default, so pressing Enter
            ' cancels the delete.
            If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                DELETE_PRESTAMOS_MACRO(legajo, dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString)
                FillDataGrid()
                ' The activate button is hidden once the last loan is deleted, because it has no
                ' row left to act on.
                If dg.Rows.Count = 0 Then cmdActivar.Visible = False
                MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub dg_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg.CurrentCellChanged
        If Not IsNothing(dg.CurrentRow) Then
            ' The caption shows the action that cmdActivar will perform on the current row:
            ' "Desactivar" for an active loan, "Activar" for an inactive one.
            If dg.CurrentRow.Cells("dgcActivo").Value Then
                cmdActivar.Text = "Desactivar"
            Else
                cmdActivar.Text = "Activar"
            End If
        End If
    End Sub

    Private Sub cmdActivar_Click(sender As Object, e As EventArgs) Handles cmdActivar.Click
        Dim fecha_alta As Date
        ' The date and payer are read back from the grid so that UPDATE_PRESTAMOS_MACRO gets the
        ' existing values. It gets the same Date.MinValue and Long.MinValue markers used by the
        ' dialog paths.
        If IsDate(dg.CurrentRow.Cells("dgcFecha_alta").Value.ToString) Then fecha_alta = dg.CurrentRow.Cells("dgcFecha_alta").Value Else fecha_alta = Date.MinValue
        Dim legajo_pagador As Long
        If Not IsDBNull(dg.CurrentRow.Cells("dgcLegajo_pagador").Value) Then legajo_pagador = dg.CurrentRow.Cells("dgcLegajo_pagador").Value Else legajo_pagador = Long.MinValue
        Dim Activo As Boolean
        ' Activo holds the new state, the inverse of the cell. For example, a cell of True gives
        ' Activo = False, which takes the confirmation branch below.
        If dg.CurrentRow.Cells("dgcActivo").Value Then Activo = False Else Activo = True
        If Not Activo Then
            ' Confirmation is asked only when deactivating, since that stops deductions for the
            ' loan. Reactivating goes ahead without asking.
            If MessageBox.Show("Esta acción hará que ya no se hagan descuentos del prestamo seleccionado." + vbCrLf + vbCrLf + "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Try
            ' The number is copied before FillDataGrid, because the reload replaces CurrentRow and
            ' the row must be found again afterwards.
            Dim numero_prestamo As String = dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString
            UPDATE_PRESTAMOS_MACRO(legajo, dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString, fecha_alta, legajo_pagador, Activo, dg.CurrentRow.Cells("dgcComentarios").Value.ToString)
            FillDataGrid()
            For Each row As DataGridViewRow In dg.Rows
                If row.Cells("dgcNumero_prestamo").Value.ToString = numero_prestamo Then
                    dg.CurrentCell = row.Cells("dgcNumero_prestamo")
                End If
            Next
            MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If IsNothing(dg.CurrentRow) Then Exit Sub
        ' The add dialog is reused for editing and is pre-filled from the current row.
        With frmPersonalLegajosPrestamosNuevo
            .legajo = legajo
            .txtNumero_prestamo.Text = dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString
            If IsDate(dg.CurrentRow.Cells("dgcFecha_alta").Value) Then
                .txtFecha_alta.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha_alta").Value), "dd/MM/yyyy")
            Else
                .txtFecha_alta.Text = "__/__/____"
            End If
            If Not IsDBNull(dg.CurrentRow.Cells("dgcLegajo_pagador").Value) Then
                .txtLegajo_pagador.Text = dg.CurrentRow.Cells("dgcLegajo_pagador").Value.ToString
                ' The payer's name is looked up again by id rather than taken from the grid's
                ' NOMBRE_PAGADOR column.
                .txtNombre_pagador.Text = BRIMELIN.oLEGAJOS.SELECT_NOMBRE(CLng(dg.CurrentRow.Cells("dgcLegajo_pagador").Value))
            Else
                .txtLegajo_pagador.Text = ""
                .txtNombre_pagador.Text = ""
            End If
            ' The loan number identifies the record, so it cannot be edited here. This keeps the
            ' reselection loop below matching on the same number.
            .txtNumero_prestamo.Enabled = False
            .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString
            .ShowDialog()
            If Not .cancelado Then
                Dim legajo_pagador As Long
                If .txtLegajo_pagador.Text <> "" Then legajo_pagador = Long.Parse(.txtLegajo_pagador.Text) Else legajo_pagador = Long.MinValue
                Dim fecha_alta As Date
                If IsDate(.txtFecha_alta.Text) Then fecha_alta = Date.Parse(.txtFecha_alta.Text) Else fecha_alta = Date.MinValue
                Try
                    ' The active flag is kept from the grid, so editing changes only the date,
                    ' payer and comments.
                    UPDATE_PRESTAMOS_MACRO(legajo, dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString, fecha_alta, legajo_pagador, CBool(dg.CurrentRow.Cells("dgcActivo").Value), .txtComentarios.Text)
                    FillDataGrid()
                    For Each row As DataGridViewRow In dg.Rows
                        If row.Cells("dgcNumero_prestamo").Value.ToString = .txtNumero_prestamo.Text Then
                            dg.CurrentCell = row.Cells("dgcNumero_prestamo")
                        End If
                    Next
                    MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
            .Close()
            .Dispose()

        End With

    End Sub

End Class
