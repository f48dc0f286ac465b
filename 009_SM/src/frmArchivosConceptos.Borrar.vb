' Runs the delete, grid-selection and field-helper events of the payroll concepts maintenance
' form, and a check that compiles the liquidation code. The shared field Codigo links them: the
' grid handlers set it from the current row and call Mostrar, and the delete handler reads it.
' Deleting goes through a permission check, then a series of COUNT queries on receipt, fixed,
' monthly and liquidation tables plus a parameter lookup, and any hit stops it with a message.
' After a warning and a Yes/No confirmation, DELETE_CONCEPTOS runs inside a transaction, and on
' success the form is cleared and the grid reloaded. The combo-box handlers write preset formula
' text, and ValidaTodo runs the compiler steps in a fixed order and returns their Boolean result.
Imports System.Data.SqlClient
Imports GarvoTia
Imports BrimeLin.oCONCEPTOS
Imports BrimeLin.clConceptos
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the selected concept only when nothing in the database still refers to its code. All
    ''' reference checks share one connection opened here. The actual delete uses a second
    ''' connection, opened only after the user confirms.
    ''' </summary>
    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        ' A False result from the delete-permission lookup for this user and the
        ' SUELDOS/ARCHIVOS/CONCEPTOS screen ends the handler before any query runs.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "CONCEPTOS") = False Then Exit Sub

        ' Zero means no concept is selected. Codigo is also set back to 0 after a successful
        ' delete, so a second click does nothing until another row is chosen.
        If Codigo = 0 Then Exit Sub

        'recibo
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' This one open connection serves every COUNT query below. Exit Sub inside the Using
            ' block still disposes it.
            cnn.Open()

            ' COUNT(*) comes back boxed from ExecuteScalar and CLng turns it into a Long. One
            ' matching row, for example a count of 1, is enough to block the delete. The code is
            ' joined into the SQL text as a number.
            Using cm As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE CODIGO = " & Codigo, cnn)
                If CLng(cm.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque ya está vinculado a recibos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using

            'ValidaCodigo
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE CODIGO = " & Codigo, cnn)
                ' The fixed-concept tables come in groups by suffix: VIGENCIA, IMPORTE,
                ' PORCENTAJE, PRECIO, CANTIDAD, MONTO, INCLUIR, VALIDO. Each one is checked in
                ' turn, and the first table with a row ends the handler.
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using

            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using

            ' The monthly per-employee tables are checked with the same suffixes and the same
            ' message text.
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using

            ' Liquidation-level concept tables, checked the same way.
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_PRECIO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_MONTO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_VALIDO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using

            ' Per-employee liquidation concept tables. This is the last group of suffix tables
            ' before the receipt and parameter checks.
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using
            Using cmU As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE CODIGO = " & Codigo, cnn)
                If CLng(cmU.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Conceptos Fijos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using

            ' Reads the same receipt table as the first check, with a message that names receipts.
            Using cm As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE CODIGO = " & Codigo, cnn)
                If CLng(cm.ExecuteScalar) > 0 Then MessageBox.Show("No puede eliminar el registro porque existen Recibos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Using

            ' Blocks deleting the concept that the parameters name as the accumulator for
            ' non-remunerative concepts in DEJOS. The comparison is against the code returned by
            ' the parameters lookup.
            If oPARAMETROS.SELECT_PARAMETROS_DEJOS_CONCEPTOS_NO_REMUNERATIVOS() = Codigo Then
                MessageBox.Show("No puede eliminar este concepto porque está configurado para acumular los conceptos no remunerativos en DEJOS.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        End Using

        ' Shown only after every reference check has passed. It is informational, and formulas in
        ' other concepts are not searched for this code.
        MessageBox.Show("Si elimina un concepto que está referenciado por alguna fórmula en un concepto hará que se produzca un error en los procesos de ejecución de Liquidaciones y reportes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Button2 (No) is the default, so pressing Enter cancels the delete.
        If MessageBox.Show("Está seguro que desea borrar este concepto?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        'Comenzamos el borrado.
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' DELETE_CONCEPTOS receives only the transaction, so all its statements share this
            ' connection and are committed or rolled back together.
            Dim trn As SqlTransaction = cnn.BeginTransaction
            Try
                DELETE_CONCEPTOS(trn, Codigo)
                trn.Commit()
            Catch ex As Exception
                ' The rollback has its own empty Try so that an error while rolling back cannot
                ' hide the original exception shown next.
                Try : trn.Rollback() : Catch exr As Exception : End Try
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Leaving here skips the reset below, so the form keeps showing the concept that
                ' failed to delete.
                Exit Sub
            End Try
        End Using

        ' Clearing Codigo first makes later delete clicks stop at the zero check. Then the input
        ' fields are cleared and the grid is reloaded without the deleted row.
        Codigo = 0
        Limpiar()
        FillGrid()

        MessageBox.Show("El concepto ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Fires when keyboard or code moves the current cell. It copies the row's dgcCodigo value into
    ''' Codigo and loads that concept into the fields with Mostrar.
    ''' </summary>
    Private Sub dg_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg.CurrentCellChanged
        If Not IsNothing(dg.CurrentRow) Then
            ' Integer.Parse throws if the cell text is not a whole number. If the cell Value is
            ' Nothing, the ToString call throws first.
            Codigo = Integer.Parse(dg.CurrentRow.Cells("dgcCodigo").Value.ToString)
            Mostrar()
        End If
    End Sub
    ''' <summary>
    ''' Clicking a cell that is already current does not raise CurrentCellChanged. Doing the same
    ''' load on MouseUp lets a click on the current row reload the concept.
    ''' </summary>
    Private Sub dg_MouseUp(sender As Object, e As Windows.Forms.MouseEventArgs) Handles dg.MouseUp
        If Not IsNothing(dg.CurrentRow) Then
            Codigo = Integer.Parse(dg.CurrentRow.Cells("dgcCodigo").Value.ToString)
            Mostrar()
        End If
    End Sub
    Private Sub dg_SelectionChanged(sender As Object, e As EventArgs) Handles dg.SelectionChanged
    End Sub

    Private Sub txtIncluir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIncluir.KeyPress
        ' The keystroke is passed to the shared KeyPressed routine with the Otros category.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
    ''' <summary>
    ''' The combo index picks a preset include formula. Index 0 gives NO, 1 gives SI, and 2 gives
    ''' MONTO &lt;&gt; 0, which ties inclusion to a non-zero amount. Index 3 leaves the text alone
    ''' and moves focus so a custom formula can be typed. Any other index, such as -1, changes
    ''' nothing.
    ''' </summary>
    Private Sub txtIncluir_TextChanged(sender As Object, e As EventArgs) Handles txtIncluir.TextChanged
        Select Case txtIncluir.SelectedIndex
            Case 0 : txtFormula_incluir.Text = "NO"
            Case 1 : txtFormula_incluir.Text = "SI"
            Case 2 : txtFormula_incluir.Text = "MONTO <> 0"
            Case 3 : txtFormula_incluir.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Index 0 writes the preset validity formula SI. Index 1 moves focus to the formula box for a
    ''' custom expression. Other indexes leave it as it is.
    ''' </summary>
    Private Sub txtValido_TextChanged(sender As Object, e As EventArgs) Handles txtValido.TextChanged
        Select Case txtValido.SelectedIndex
            Case 0
                txtFormula_valido.Text = "SI"
            Case 1
                txtFormula_valido.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Percentage printing and quantity printing exclude each other. Unchecking the other box
    ''' raises its handler, but that handler acts only when its box is checked, so the two do not
    ''' loop.
    ''' </summary>
    Private Sub chkPrint_porcentaje_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrint_porcentaje.CheckedChanged
        If chkPrint_porcentaje.Checked Then chkPrint_cantidad.Checked = False
    End Sub
    ''' <summary>
    ''' The mirror of the percentage handler. Checking quantity clears percentage.
    ''' </summary>
    Private Sub chkPrint_cantidad_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrint_cantidad.CheckedChanged
        If chkPrint_cantidad.Checked Then chkPrint_porcentaje.Checked = False
    End Sub

    ''' <summary>
    ''' The order matters: the compiler is initialized, the dynamic code is generated, and only then
    ''' is it compiled. Running the steps out of order would compile stale or empty source.
    ''' </summary>
    Public Function ValidaTodo() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()

        oCompiladorLiquidacion.GenerarCodigoDinamico()
        oCompiladorLiquidacion.CompilarCodigoDinamico()
        ' Compiles the text built up in sbCodigoDinamico with the options in cpar and stores the
        ' compile result in cres before the final call reads it.
        oCompiladorLiquidacion.cres = oCompiladorLiquidacion.cp.CompileAssemblyFromSource(oCompiladorLiquidacion.cpar, oCompiladorLiquidacion.sbCodigoDinamico.ToString)
        ' The Boolean returned is whatever this last CompilarCodigoDinamico call reports, made
        ' after cres holds the fresh compile result.
        Return oCompiladorLiquidacion.CompilarCodigoDinamico()
    End Function

End Class
