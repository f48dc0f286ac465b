' Maintains a list of numeric concept codes for per-concept listings, stored in the configuration
' object. On load the list view is filled from the stored codes, with a description looked up for
' each one. Adding (through a dialog) and removing rows both rebuild the whole code list from
' column 0 of the list view and write it back, so the view and the stored list stay in step.
Imports BrimeLin

Public Class frmListadosMovimientosEmitirEnviarMesListadosPorConcepto
    Private Sub NuevoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click
        With frmListadosMovimientosEmitirEnviarMesListadosPorConceptoNuevo
            .ShowDialog()
            If Not .cancelado Then
                Dim CODIGO As String = .txtCodigo.Text
                Dim Salir As Boolean = False

                ' The duplicate check compares against column 0 and stops at the first match, so
                ' adding "15" when "15" is already listed shows an error and adds nothing.
                For Each item As ListViewItem In Me.lv.Items
                    If item.SubItems(0).Text = CODIGO Then
                        Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("El código ya existe.", "LISTADOS > MOVIMIENTOS > EMITIR Y ENVIAR LISTADOS POR CONCEPTO", "", Nothing)
                        Salir = True
                        Exit For
                    End If
                Next item

                Dim CODIGO_NUMERO As Integer
                ' Parsing is only tried when there is no duplicate, so at most one error message
                ' appears; for example, "12a" is rejected here.
                If Not Salir AndAlso Not Integer.TryParse(CODIGO, CODIGO_NUMERO) Then
                    Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("El código no es válido.", "LISTADOS > MOVIMIENTOS > EMITIR Y ENVIAR LISTADOS POR CONCEPTO", "", Nothing)
                    Salir = True
                End If

                If Not Salir Then
                    Dim ITEM_ As ListViewItem
                    ITEM_ = Me.lv.Items.Add(CODIGO)
                    ' Each row holds the code, the code again, and then the description.
                    ITEM_.SubItems.Add(CODIGO)
                    ITEM_.SubItems.Add(.txtDescripcion.Text)

                End If

                ' This runs whether or not the new code was accepted, so the stored list is
                ' rewritten after every dialog that is not cancelled.
                Dim ARRAY_CONCEPTOS As New List(Of Integer)
                For i As Integer = 0 To Me.lv.Items.Count - 1
                    ARRAY_CONCEPTOS.Add(Integer.Parse(Me.lv.Items.Item(i).SubItems(0).Text))
                Next

                oPARAMETROS_CONFIGURACIONES.UPDATE_LISTADOS_POR_CONCEPTO(ARRAY_CONCEPTOS)

            End If
            .Dispose()
        End With
    End Sub

    Private Sub frmListadosMovimientosEmitirEnviarMesListadosPorConcepto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ARRAY_CONCEPTOS As List(Of Integer) = oPARAMETROS_CONFIGURACIONES.GET_LISTADOS_POR_CONCEPTO()

        For i As Integer = 0 To ARRAY_CONCEPTOS.Count - 1
            Dim ITEM_ As ListViewItem
            ITEM_ = Me.lv.Items.Add(ARRAY_CONCEPTOS.ToString)
            ITEM_.SubItems(0).Text = ARRAY_CONCEPTOS.Item(i).ToString
            ITEM_.SubItems.Add(ARRAY_CONCEPTOS.Item(i).ToString)
            ' The description comes from the concepts object, one lookup per stored code.
            ITEM_.SubItems.Add(oCONCEPTOS.SELECT_DESCRIPCION(ARRAY_CONCEPTOS.Item(i)))
        Next


    End Sub

    Private Sub QuitarToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitarToolStripButton2.Click
        If Not Me.lv.SelectedItems.Count = 0 Then
            ' Only the first selected row is removed, even when several rows are selected.
            Me.lv.Items.Remove(Me.lv.SelectedItems.Item(0))

            Dim ARRAY_CONCEPTOS As New List(Of Integer)

            For i As Integer = 0 To Me.lv.Items.Count - 1
                ARRAY_CONCEPTOS.Add(Integer.Parse(Me.lv.Items.Item(i).SubItems(0).Text))
            Next

            oPARAMETROS_CONFIGURACIONES.UPDATE_LISTADOS_POR_CONCEPTO(ARRAY_CONCEPTOS)

        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub EmitirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmitirToolStripButton1.Click

    End Sub
End Class
