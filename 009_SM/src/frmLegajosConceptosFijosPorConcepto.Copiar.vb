' Copies per-employee fixed-concept values from another concept code into the concept currently
' loaded on the form, with one button per kind of value: quantity, amount, include flag and
' validity. Each handler checks the user's add permission and requires a concept to be loaded. It
' then asks a modal dialog for the source code, refuses to copy a code onto itself, runs the SQL
' on a fresh connection and reloads the matching grid. The quantity and amount copies only add
' rows for employees that lack one under the target code. The include and validity copies delete
' the target's rows and insert the source's rows inside one transaction.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies source values into LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD under the code in txtCodigo. The
    ''' dialog is preset to CANTIDAD, but the field text read back after it closes decides which
    ''' table and column the values come from.
    ''' </summary>
    Private Sub cmdCopiarCantidad_Click(sender As Object, e As EventArgs) Handles cmdCopiarCantidad.Click

        ' When the add-permission check returns False, the handler ends without touching the
        ' database.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If

        ' An empty description is taken to mean no concept is loaded, so focus goes back to the
        ' code box.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' This is the project's My.Forms default instance. It is disposed on every exit path
        ' below, so the next access builds a new one.
        Dim f As frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo = My.Forms.frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
        f.txtCampo.Text = "CANTIDAD"
        f.ShowDialog()

        ' cancelado is read from the dialog after ShowDialog returns; when it is set, nothing is
        ' copied.
        If f.cancelado Then
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        ' Both codes go through Integer.Parse, which throws on non-numeric text, and nothing here
        ' catches it. The block needs the code and the field to match, so copying field MONTO of
        ' code 10 into CANTIDAD of code 10 is accepted.
        If Integer.Parse(f.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) And f.txtCampo.Text = "CANTIDAD" Then
            MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        Dim CODIGO_DESDE As Integer = Integer.Parse(f.txtCodigo.Text)
        ' Closing brackets are doubled so the field text stays one bracketed identifier in both
        ' places it is spliced in. For CANTIDAD, the source is column [CANTIDAD] of
        ' [LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD].
        Dim CAMPO As String = f.txtCampo.Text.Replace("]", "]]")

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' Each source row with CODIGO = @CODIGO_DESDE becomes a row under @CODIGO with the
            ' same LEGAJO and comments. NOT EXISTS skips employees already holding a row under the
            ' target code, so their quantities are kept. F_ALTA is the client's current time,
            ' formatted yyyyMMdd HH:mm:ss as a literal and identical for every row, and F_MODI
            ' starts NULL.
            Using cm As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD (LEGAJO, CODIGO, CANTIDAD, COMENTARIOS, F_ALTA, F_MODI, USUARIO) " &
                                           "SELECT LEGAJO, @CODIGO, [" & CAMPO & "], COMENTARIOS, '" & Format(Date.Now, "yyyyMMdd HH:mm:ss") & "', NULL, @USUARIO " &
                                           "FROM [LEGAJOS_CONCEPTOS_FIJOS_" & CAMPO & "] AS LCF " &
                                           "WHERE CODIGO = @CODIGO_DESDE AND NOT EXISTS (SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE CODIGO = @CODIGO AND LEGAJO = LCF.LEGAJO)", cn)
                cm.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                cm.Parameters.AddWithValue("@CODIGO_DESDE", CODIGO_DESDE)
                ' A Nothing user name is stored as an empty string.
                cm.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                cm.ExecuteNonQuery()
            End Using
            ' The grid is reloaded after the single insert statement has finished, while the
            ' connection is still open.
            Call FillGridCantidad()
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using

        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Follows the same flow as the quantity copy, but it is preset to MONTO and inserts into
    ''' LEGAJOS_CONCEPTOS_FIJOS_MONTO. Employees already holding an amount under the target code
    ''' keep it.
    ''' </summary>
    Private Sub cmdCopiarMonto_Click(sender As Object, e As EventArgs) Handles cmdCopiarMonto.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim f As frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo = My.Forms.frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
        f.txtCampo.Text = "MONTO"
        f.ShowDialog()

        If f.cancelado Then
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        ' Only the same code with field MONTO is blocked; another field of the same code is
        ' accepted.
        If Integer.Parse(f.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) And f.txtCampo.Text = "MONTO" Then
            MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        Dim CODIGO_DESDE As Integer = Integer.Parse(f.txtCodigo.Text)
        Dim CAMPO As String = f.txtCampo.Text.Replace("]", "]]")

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' The column [CAMPO] is read from LEGAJOS_CONCEPTOS_FIJOS_ plus CAMPO, so the preset
            ' MONTO reads [MONTO] from LEGAJOS_CONCEPTOS_FIJOS_MONTO.
            Using cm As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_MONTO (LEGAJO, CODIGO, MONTO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) " &
                                           "SELECT LEGAJO, @CODIGO, [" & CAMPO & "], COMENTARIOS, '" & Format(Date.Now, "yyyyMMdd HH:mm:ss") & "', NULL, @USUARIO " &
                                           "FROM [LEGAJOS_CONCEPTOS_FIJOS_" & CAMPO & "] AS LCF " &
                                           "WHERE CODIGO = @CODIGO_DESDE AND NOT EXISTS (SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE CODIGO = @CODIGO AND LEGAJO = LCF.LEGAJO)", cn)
                cm.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                cm.Parameters.AddWithValue("@CODIGO_DESDE", CODIGO_DESDE)
                cm.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                cm.ExecuteNonQuery()
            End Using
            Call FillGridMonto()
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using

        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Replaces the target concept's include flags with the source concept's flags. Only the
    ''' dialog's code box is read, and the table is always LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.
    ''' </summary>
    Private Sub cmdCopiarIncluir_Click(sender As Object, e As EventArgs) Handles cmdCopiarIncluir.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim f As frmLegajosConceptosFijosPorConcepto_DialogoCopiar_vigencia = My.Forms.frmLegajosConceptosFijosPorConcepto_DialogoCopiar_vigencia
        f.ShowDialog()

        If f.cancelado Then
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        If Integer.Parse(f.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) Then
            MessageBox.Show("El concepto no puede copiarse a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' If either command throws, disposing the uncommitted SqlTransaction rolls it back,
            ' and the target keeps its old rows.
            Using tr As SqlTransaction = cn.BeginTransaction()
            ' The DELETE and the INSERT run as separate commands on one connection, in one transaction.
            Using cm As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE CODIGO = @CODIGO", cn, tr)
                cm.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                cm.ExecuteNonQuery()
            End Using
            ' Example: source code 5 has employees 1 and 2, and target code 7 has employees 2 and
            ' 3. After the delete and insert, code 7 holds employees 1 and 2 with code 5's flags
            ' and comments, and employee 3 is gone.
            Using cm As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_INCLUIR (LEGAJO, CODIGO, INCLUIR, COMENTARIOS, F_ALTA, F_MODI, USUARIO) " &
                                           "SELECT LEGAJO, @CODIGO, INCLUIR, COMENTARIOS, '" & Format(Date.Now, "yyyyMMdd HH:mm:ss") & "', NULL, @USUARIO " &
                                           "FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR LCFV " &
                                           "WHERE CODIGO = @CODIGO_DESDE AND NOT EXISTS (SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE CODIGO = @CODIGO AND LEGAJO = LCFV.LEGAJO)", cn, tr)
                cm.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                cm.Parameters.AddWithValue("@CODIGO_DESDE", Integer.Parse(f.txtCodigo.Text))
                cm.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                cm.ExecuteNonQuery()
            End Using
            ' Commit is reached only after both statements succeed, so the grid refresh below
            ' reads the committed rows.
            tr.Commit()
            End Using
            Call FillGridIncluir()
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using

        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Same as the include copy, but works on LEGAJOS_CONCEPTOS_FIJOS_VALIDO and its VALIDO column,
    ''' replacing the target's validity rows.
    ''' </summary>
    Private Sub cmdCopiarValido_Click(sender As Object, e As EventArgs) Handles cmdCopiarValido.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim f As frmLegajosConceptosFijosPorConcepto_DialogoCopiar_vigencia = My.Forms.frmLegajosConceptosFijosPorConcepto_DialogoCopiar_vigencia
        f.ShowDialog()

        If f.cancelado Then
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        If Integer.Parse(f.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) Then
            MessageBox.Show("El concepto no puede copiarse a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' The delete and the insert share this transaction, so a failed insert also undoes the
            ' delete.
            Using tr As SqlTransaction = cn.BeginTransaction()
            Using cm As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE CODIGO = @CODIGO", cn, tr)
                cm.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                cm.ExecuteNonQuery()
            End Using
            ' The source and target are the same table under different codes. The alias LCFV lets
            ' the NOT EXISTS subquery match against the outer row's LEGAJO.
            Using cm As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_VALIDO (LEGAJO, CODIGO, VALIDO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) " &
                                           "SELECT LEGAJO, @CODIGO, VALIDO, COMENTARIOS, '" & Format(Date.Now, "yyyyMMdd HH:mm:ss") & "', NULL, @USUARIO " &
                                           "FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO LCFV " &
                                           "WHERE CODIGO = @CODIGO_DESDE AND NOT EXISTS (SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE CODIGO = @CODIGO AND LEGAJO = LCFV.LEGAJO)", cn, tr)
                cm.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                cm.Parameters.AddWithValue("@CODIGO_DESDE", Integer.Parse(f.txtCodigo.Text))
                cm.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                cm.ExecuteNonQuery()
            End Using
            tr.Commit()
            End Using
            ' The validity grid is reloaded only after the commit, and then the completion message
            ' is shown.
            Call FillGridValido()
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using

        f.Dispose()
        f = Nothing

    End Sub

End Class
