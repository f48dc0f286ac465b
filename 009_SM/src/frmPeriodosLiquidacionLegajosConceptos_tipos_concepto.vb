Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' Concept types to include, one row per TIPOS_CONCEPTO row in TIPO order; the callers take the
''' checked row's position plus one as the type.
''' </summary>
Public Class frmPeriodosLiquidacionLegajosConceptos_tipos_concepto
    ''' <summary>
    ''' Stays True unless Aceptar finds at least one checked type.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmPeriodosLiquidacionLegajosConceptos_tipos_concepto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any items already in the list are dropped, so it holds only the rows read below.
        ListView1.Items.Clear()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Ordering by TIPO lines list positions up with type order. Position plus one equals
            ' TIPO only while the TIPO values run 1, 2, 3 with no gaps.
            Using cm As New SqlCommand("SELECT TIPO, DESCRIPCION FROM TIPOS_CONCEPTO ORDER BY TIPO", cn)
                ' The Using blocks close the reader, the command and the connection even if a read
                ' throws.
                Using dr As SqlDataReader = cm.ExecuteReader()
                    While dr.Read()
                        ' TIPO becomes the item text and DESCRIPCION the second column.
                        Dim it As ListViewItem = ListView1.Items.Add(dr("TIPO").ToString)
                        it.SubItems.Add(dr("DESCRIPCION").ToString)
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub cmdTodos_Click(sender As Object, e As EventArgs) Handles cmdTodos.Click
        For Each it As ListViewItem In ListView1.Items
            it.Checked = True
        Next
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' With nothing checked the dialog stays open and cancelado keeps its value.
        If ListView1.CheckedItems.Count = 0 Then
            MessageBox.Show("Marque los tipos de concepto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
