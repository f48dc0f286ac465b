' Lets the user pick a liquidation by year, month and number. LoadTV builds a tree of years and
' months from LIQUIDACIONES, filtered by the open and closed checkboxes. Clicking a month node
' calls LoadLV, which fills the list with that month's liquidations and their receipt counts.
' SeleccionarPeriodo preselects the globally active period. Accepting copies the selection into
' the public anio, mes and liquidacion fields, clears cancelado and hides the form, so the caller
' reads those fields afterwards.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmBuscarLiquidacion
    ''' <summary>
    ''' Starts True and only cmdAceptar_Click clears it, so leaving the form any other way reports a
    ''' cancel.
    ''' </summary>
    Public cancelado As Boolean = True

    Public anio As Short
    Public mes As Short
    Public liquidacion As Short

    ''' <summary>
    ''' These seed the two checkboxes in Load, so the caller must set them before the form loads.
    ''' </summary>
    Public periodo_abierto As Boolean = True
    Public periodo_cerrado As Boolean = True

    Private Sub frmBuscarPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 reaches this handler even when a child control has focus, because Load sets
        ' KeyPreview.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub frmBuscarPeriodo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        ' If a value differs from the current one, CheckedChanged fires here and reloads the tree
        ' before the LoadTV call below.
        chkAbierto.Checked = periodo_abierto
        chkCerrado.Checked = periodo_cerrado

        LoadTV()
        ' A zero ANIO_ACTIVADO means no active period, so nothing is preselected.
        If ANIO_ACTIVADO <> 0 Then
            SeleccionarPeriodo(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        End If
    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        lv.Items.Clear()
        ' Level 0 is the root, 1 a year and 2 a month; only month nodes have liquidations to list.
        If e.Node.Level >= 2 Then
            LoadLV(e.Node)
        End If
    End Sub

    Private Sub LoadTV()
        tv.Nodes.Clear()
        ' SeleccionarPeriodo reaches this root through tv.Nodes(0).
        Dim tnrPeriodo As TreeNode = tv.Nodes.Add("Periodos", "Períodos", 0, 0)

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' Each checkbox becomes a literal 1 or 0 compared with 1, so a CERRADO branch only
            ' matches when its box is checked. AND binds tighter than OR. With both boxes
            ' unchecked, no rows return.
            Using cm As New SqlCommand("SELECT ANIO " & _
                                       "FROM LIQUIDACIONES " & _
                                       "WHERE CERRADO = 0 AND 1 = " & IIf(chkAbierto.Checked = True, 1, 0).ToString & " OR CERRADO = 1 AND 1 = " & IIf(chkCerrado.Checked = True, 1, 0).ToString & _
                                       " GROUP BY ANIO ORDER BY ANIO DESC", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                While dr.Read
                    Dim tnrAnio As TreeNode = tnrPeriodo.Nodes.Add(dr("anio").ToString, dr("anio").ToString, 0, 0)

                    ' The filter is wrapped in parentheses here so that ANIO = @anio applies to
                    ' both the open and the closed branch.
                    Using cmd As New SqlCommand("SELECT ANIO, MES " & _
                                               "FROM LIQUIDACIONES " & _
                                               "WHERE ANIO = @anio AND (CERRADO = 0 AND 1 = " & IIf(chkAbierto.Checked = True, 1, 0).ToString & " OR CERRADO = 1 AND 1 = " & IIf(chkCerrado.Checked = True, 1, 0).ToString & _
                                               ") GROUP BY ANIO, MES ORDER BY ANIO, MES", cn)
                        cmd.Parameters.AddWithValue("@anio", dr("anio"))
                        Dim dro As SqlDataReader = cmd.ExecuteReader
                        While dro.Read
                            ' The active year and month get image index 1; every other month gets
                            ' 0.
                            If (ANIO_ACTIVADO = CShort(dro("anio"))) And (MES_ACTIVADO = CShort(dro("mes"))) Then
                                ' The key is the year, "/" and the two-digit month. For mes 4 the
                                ' text is "04_" followed by gMeses(3), since gMeses is indexed
                                ' from zero.
                                tnrAnio.Nodes.Add(dro("anio").ToString & "/" & Format(dro("mes"), "00"), Format(dro("mes"), "00") & "_" & gMeses(CShort(dro("mes")) - 1), 1, 1)
                            Else
                                tnrAnio.Nodes.Add(dro("anio").ToString & "/" & Format(dro("mes"), "00"), Format(dro("mes"), "00") & "_" & gMeses(CShort(dro("mes")) - 1), 0, 0)
                            End If
                        End While
                        dro.Close()
                    End Using
                End While
                dr.Close()
            End Using
        End Using

        tnrPeriodo.Expand()
    End Sub

    Private Sub SeleccionarPeriodo(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)
        Dim Cerrado As Boolean

        ' Each year is collapsed first so that only the year being selected ends up expanded.
        For Each node As TreeNode In tv.Nodes(0).Nodes
            node.Collapse()
        Next

        If oLIQUIDACIONES.EXISTE_LIQUIDACIONES(anio, mes, liquidacion) Then
            Cerrado = oLIQUIDACIONES.SELECT_LIQUIDACIONES_CERRADO(anio, mes, liquidacion)

            ' The liquidation is only selected if its state passes the checked filters. Otherwise
            ' its month node would be missing from the tree.
            If chkAbierto.Checked And Cerrado = False Or chkCerrado.Checked And Cerrado = True Then
                tv.Nodes(0).Nodes(anio.ToString).Expand()
                ' The key is rebuilt the same way LoadTV builds it.
                tv.SelectedNode = tv.Nodes(0).Nodes(anio.ToString).Nodes(Format(anio, "0000") & "/" & Format(mes, "00"))
                LoadLV(tv.SelectedNode)
                ' List items are keyed by the trimmed liquidation number, matching the key LoadLV
                ' gives each item.
                lv.Items(LTrim(liquidacion)).Selected = True
                lv.Items(LTrim(liquidacion)).Focused = True
            Else
                lv.Items.Clear()
            End If
        End If
    End Sub

    Private Sub LoadLV(ByVal Nodo As TreeNode)
        If Not IsNothing(Nodo) AndAlso Nodo.Level >= 2 Then
            lv.Items.Clear()

            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()

                Using cm As New SqlCommand("SELECT * FROM LIQUIDACIONES WHERE " & _
                                           "(CERRADO = 0 AND 1 = " & IIf(chkAbierto.Checked = True, 1, 0).ToString & " OR CERRADO = 1 AND 1 = " & IIf(chkCerrado.Checked = True, 1, 0).ToString & _
                                           ") AND " & _
                                           "ANIO = @anio AND MES = @mes ORDER BY LIQUIDACION", cn)
                    ' The node name has the form year/MM, so Left 4 gives the year and Right 2
                    ' gives the month; for example, "07" gives the month. Both are passed as
                    ' strings.
                    cm.Parameters.AddWithValue("@anio", Microsoft.VisualBasic.Left(Nodo.Name, 4))
                    cm.Parameters.AddWithValue("@mes", Microsoft.VisualBasic.Right(Nodo.Name, 2))
                    Using drL As SqlDataReader = cm.ExecuteReader
                        While drL.Read
                            Dim Actualizado As Integer
                            ' Image index 0 marks the active liquidation. The value -1 leaves
                            ' every other row without an image.
                            If CShort(drL("anio")) = ANIO_ACTIVADO And CShort(drL("mes")) = MES_ACTIVADO And CShort(drL("liquidacion")) = LIQUIDACION_ACTIVADO Then
                                Actualizado = 0
                            Else
                                Actualizado = -1
                            End If

                            Dim cantidad_recibos As Integer
                            ' The receipts are counted once per liquidation row on the same
                            ' connection, while drL is still open.
                            Using cmRecibos As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE " & _
                                                              "ANIO = @anio AND MES = @mes AND LIQUIDACION = @liquidacion", cn)
                                cmRecibos.Parameters.AddWithValue("@anio", drL("anio"))
                                cmRecibos.Parameters.AddWithValue("@mes", drL("mes"))
                                cmRecibos.Parameters.AddWithValue("@liquidacion", drL("liquidacion"))
                                cantidad_recibos = CInt(cmRecibos.ExecuteScalar)
                            End Using

                            ' The item text is empty, so the first column shows only the icon.
                            Dim lvi As ListViewItem = lv.Items.Add(LTrim(drL("liquidacion").ToString), "", Actualizado)

                            ' Subitem 1 holds year/MM and subitem 2 holds the two-digit number.
                            ' cmdAceptar_Click parses both back into the public fields.
                            lvi.SubItems.Add(Format(drL("anio"), "0000") & "/" & Format(drL("mes"), "00"))
                            lvi.SubItems.Add(Format(drL("liquidacion"), "00"))
                            lvi.SubItems.Add(drL("tipo").ToString)
                            lvi.SubItems.Add(drL("descripcion").ToString)
                            lvi.SubItems.Add(cantidad_recibos.ToString)
                            lvi.SubItems.Add(drL("comentarios").ToString)
                        End While
                    End Using
                End Using
            End Using
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        ' The form is hidden rather than closed, so the caller can still read cancelado and the
        ' selection.
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' With no row selected, accepting does nothing and the form stays open.
        If lv.SelectedItems.Count <> 0 Then
            anio = GetAnioPeriodo(lv.SelectedItems(0).SubItems(1).Text)
            mes = GetMesPeriodo(lv.SelectedItems(0).SubItems(1).Text)
            liquidacion = Short.Parse(lv.SelectedItems(0).SubItems(2).Text)
            cancelado = False
            Me.Hide()
        End If
    End Sub

    Private Sub lv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv.MouseDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub chkAbierto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAbierto.CheckedChanged
        ' Each toggle rebuilds the tree under the new filter and tries to select the active period
        ' again.
        LoadTV()
        If ANIO_ACTIVADO <> 0 Then
            SeleccionarPeriodo(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        End If
    End Sub

    Private Sub chkCerrado_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCerrado.CheckedChanged
        LoadTV()
        If ANIO_ACTIVADO <> 0 Then
            SeleccionarPeriodo(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        End If
    End Sub
End Class
