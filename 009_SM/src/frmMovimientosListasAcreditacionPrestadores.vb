Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' Movimientos > Listas de acreditación de prestadores: the providers' payment lists of the active
''' period's month (LISTA_PAGO_PRESTADORES1) and their lines (LISTA_PAGO_PRESTADORES2), each line with
''' the provider's account from TABLA_PRESTADORES. No bank file is written for them.
''' </summary>
Public Class frmMovimientosListasAcreditacionPrestadores
    ''' <summary>
    ''' Both values are copied from the active period at load and stay fixed, so every query, insert
    ''' and delete on this screen uses that month.
    ''' </summary>
    Dim anio, mes As Int16
    ''' <summary>
    ''' This table holds the lines of the selected list only and is reused on each fill, so clearing
    ''' it also empties the grid.
    ''' </summary>
    Dim dt As New DataTable
    Dim bs As New BindingSource

    Private Sub frmMovimientosListasAcreditacionPrestadores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Together with Top and Left at 0, this height fits the form to the top-left of the MDI
        ' area.
        Me.Height = MaximoSizeHeightMdiForm()
        anio = ANIO_ACTIVADO
        mes = MES_ACTIVADO
        txtDescripcion_periodo.Text = Format(mes, "00") & "/" & Format(anio, "0000")
        MOSTRAR()
    End Sub

    ''' <summary>The month's lists; sub-items 1 number, 2 detail, 3 providers, 4 total.</summary>
    Private Sub MOSTRAR()
        lv.Items.Clear()
        ' Clearing the lines with the lists leaves the grid empty until a list is selected again.
        dt.Rows.Clear()
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            CN.Open()
            ' The total is a correlated SUM over the list's lines, which returns NULL for a list
            ' that has none.
            Using CMD As New SqlCommand("SELECT LISTA_PAGO_PRESTADORES1.NUMERO, LISTA_PAGO_PRESTADORES1.DESCRIPCION, (SELECT SUM(IMPORTE) FROM LISTA_PAGO_PRESTADORES2 WHERE LISTA_PAGO_PRESTADORES2.ANIO = LISTA_PAGO_PRESTADORES1.ANIO AND LISTA_PAGO_PRESTADORES2.MES = LISTA_PAGO_PRESTADORES1.MES AND LISTA_PAGO_PRESTADORES2.NUMERO = LISTA_PAGO_PRESTADORES1.NUMERO) AS TOTAL FROM LISTA_PAGO_PRESTADORES1 WHERE ANIO = @ANIO AND MES = @MES ORDER BY NUMERO", CN)
                CMD.Parameters.AddWithValue("@ANIO", anio)
                CMD.Parameters.AddWithValue("@MES", mes)
                Using DR As SqlDataReader = CMD.ExecuteReader
                    Do While DR.Read
                        Dim lvi = lv.Items.Add("")
                        lvi.SubItems.Add(DR.Item("NUMERO").ToString)
                        lvi.SubItems.Add(DR.Item("DESCRIPCION").ToString)
                        ' The provider count comes from a separate call made for each list while
                        ' the reader is open.
                        lvi.SubItems.Add(oLISTA_PAGO_PRESTADORES2.COUNT(anio, mes, DR.Item("NUMERO")).ToString)
                        ' A NULL total from an empty list is shown as 0D, so it reads "0.00".
                        lvi.SubItems.Add(Format(If(IsDBNull(DR.Item("TOTAL")), 0D, DR.Item("TOTAL")), "#,##0.00"))
                    Loop
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>The lists again, the list numero selected and its grid positioned on cuit.</summary>
    Private Sub Refrescar(numero As Int16, cuit As String)
        MOSTRAR()
        For Each lvi As ListViewItem In lv.Items
            ' The number is matched as text against sub-item 1. When no list matches, nothing is
            ' selected and the grid stays empty from MOSTRAR.
            If lvi.SubItems(1).Text = numero.ToString Then lvi.Selected = True
        Next
        ' Count is treated as a Boolean, so any non-zero count fills the grid positioned on cuit.
        If lv.SelectedItems.Count Then FillDataGridView(cuit)
    End Sub

    Private Function NumeroLista() As Int16
        ' This requires a selected list; with none, SelectedItems(0) throws.
        Return Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)
    End Function

    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the selection is cleared, so the fill runs only
        ' while a list is selected.
        If lv.SelectedItems.Count Then
            FillDataGridView("")
        End If
    End Sub

    Private Sub FillDataGridView(ByVal cuit As String)
        dt.Rows.Clear()
        ' MAX(NOMBRE) yields one name per CUIT even if TABLA_PRESTADORES has several rows for it.
        ' The name is NULL when the CUIT has none, and the lines are ordered by it.
        Using da As New SqlDataAdapter("SELECT LISTA_PAGO_PRESTADORES2.*, (SELECT MAX(NOMBRE) FROM TABLA_PRESTADORES WHERE TABLA_PRESTADORES.CUIT = LISTA_PAGO_PRESTADORES2.CUIT) AS NOMBRE FROM LISTA_PAGO_PRESTADORES2 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER())
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.SelectCommand.Parameters.AddWithValue("@MES", mes)
            da.SelectCommand.Parameters.AddWithValue("@NUMERO", NumeroLista())
            da.Fill(dt)
        End Using
        bs.DataSource = dt
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        ' Find looks for the CUIT in the refreshed lines; an empty cuit, as passed after selection
        ' or deletion, finds no line to position on.
        bs.Position = bs.Find("CUIT", cuit)
        txtRegistros.Text = dt.Rows.Count.ToString
        ' The total is copied from the selected list row, which MOSTRAR computed, rather than
        ' summed again from dt.
        txtTotal.Text = lv.SelectedItems(0).SubItems(4).Text
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Grabar(0)
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If lv.SelectedItems.Count Then Grabar(NumeroLista())
    End Sub

    ''' <summary>
    ''' A new list (numero 0: the dialog's "Alta de lista", numbered after the month's last one) or the
    ''' list numero, through frmMovimientosListasAcreditacionPrestadoresNuevaLista.
    ''' </summary>
    Private Sub Grabar(numero As Int16)
        With frmMovimientosListasAcreditacionPrestadoresNuevaLista
            .PARAMETRO_ANIO = anio
            .PARAMETRO_MES = mes
            If numero = 0 Then
                .Text = "Alta de lista"
                ' The proposed number is one past the month's highest, so a last list numbered 3
                ' suggests 4. The box stays enabled, and the insert uses whatever it holds.
                .PARAMETRO_NUMERO_LISTA = oLISTA_PAGO_PRESTADORES1.SELECT_ULTIMO_NUMERO_LISTA(anio, mes) + 1
            Else
                .Text = "Modificación de lista"
                .PARAMETRO_NUMERO_LISTA = numero
                ' On modify the number is locked, so UPDATE and Refrescar use the same list
                ' number.
                .txtNumero.Enabled = False
                .txtDetalle.Text = lv.SelectedItems(0).SubItems(2).Text
            End If
            .txtNumero.Text = .PARAMETRO_NUMERO_LISTA.ToString
            .ShowDialog()
            ' Nothing is written when the dialog was cancelled, and it is disposed either way.
            If Not .CANCELADO Then
                Try
                    If numero = 0 Then
                        oLISTA_PAGO_PRESTADORES1.INSERT(anio, mes, Int16.Parse(.txtNumero.Text), .txtDetalle.Text)
                    Else
                        oLISTA_PAGO_PRESTADORES1.UPDATE(anio, mes, numero, .txtDetalle.Text)
                    End If
                    ' The lists are reloaded and the saved list is selected again by its number,
                    ' with the grid unpositioned.
                    Refrescar(Int16.Parse(.txtNumero.Text), "")
                    MessageBox.Show(If(numero = 0, "El registro ha sido grabado.", "El registro ha sido modificado."), "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Catch EX As Exception
                    MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If lv.SelectedItems.Count Then
            ' Any answer other than No deletes. No is the default button, so Enter keeps the list.
            If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                Try
                    oLISTA_PAGO_PRESTADORES1.DELETE(Nothing, anio, mes, NumeroLista())
                    ' MOSTRAR clears the lines and no list stays selected, so the grid empties
                    ' after the deletion.
                    MOSTRAR()
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Catch EX As Exception
                    MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>A provider (frmMovimientosListasAcreditacionPrestadoresCUIT) once on the list, with its account.</summary>
    Private Sub cmdAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una de las listas.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            lv.Focus()
        Else
            With frmMovimientosListasAcreditacionPrestadoresCUIT
                ' cancelado is preset to True, so closing the dialog without confirming counts as
                ' a cancel.
                .cancelado = True
                .ShowDialog()
                If Not .cancelado Then
                    ' A CUIT may appear only once per list; a repeat is refused before any insert.
                    If oLISTA_PAGO_PRESTADORES2.EXISTE(anio, mes, NumeroLista(), .txtCuit.Text) Then
                        MessageBox.Show("Registro duplicado en esta lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        ' The provider's account is read from TABLA_PRESTADORES when the line is
                        ' added and passed with it to the insert.
                        oLISTA_PAGO_PRESTADORES2.INSERT(anio, mes, NumeroLista(), .txtCuit.Text, oTABLA_PRESTADORES.SELECT_CUENTA(.txtCuit.Text), Decimal.Parse(.txtValor.Text))
                        ' After the insert the grid moves to the CUIT just added.
                        Refrescar(NumeroLista(), .txtCuit.Text)
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If
                ' Disposing the default instance makes the next Agregar open a fresh dialog with
                ' no values from this one.
                .Dispose()
            End With
        End If
    End Sub

    Private Sub cmdQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitar.Click
        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Debe seleccionar el renglón antes de eliminarlo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MessageBox.Show("Está seguro que desea eliminar el registro ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ' The line is removed by list number and the CUIT in the current grid row, so a list
            ' must also be selected.
            oLISTA_PAGO_PRESTADORES2.DELETE(anio, mes, NumeroLista(), dg.CurrentRow.Cells("dgcCuit").Value.ToString)
            Refrescar(NumeroLista(), "")
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    ''' <summary>The report's liquidation parameter is 0: a provider list belongs to the month.</summary>
    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' The form's caption is passed as the report's title.
            frmMovimientosAcreditacionesMacro.ImprimirLista(New crMovimientosListaCRMacroPrestadores, anio, mes, 0, NumeroLista(), Me.Text)
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        ' Closing releases the form; lists and lines are already saved by each action.
        Me.Close()
    End Sub
End Class
