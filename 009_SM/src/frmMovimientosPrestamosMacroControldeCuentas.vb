' Searches loan installment rows from SQL Server by period range, loan number, debtor and payer,
' shows them in the grid, and totals the rows shown. cmdBuscar opens a filter dialog, builds a
' parameterized WHERE clause from its fields and binds the resulting DataTable to dg. cmdResumir
' reads that same DataTable back from dg.DataSource, so a search must run first. Both dialogs are
' used through their default instances and disposed once closed.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Public Class frmMovimientosPrestamosMacroControldeCuentas
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        With frmMovimientosPrestamosMacroControldeCuentasBuscar
            .ShowDialog()
            If Not .cancelado Then
                Dim where As String = "1 = 1"
                Dim parametros As New List(Of SqlParameter)
                ' The text compared against is the blank content of the period box, so an unfilled
                ' period adds no condition. A filled one loses its slash and is compared as text
                ' against ANIO joined to MES left-padded to two digits, so month 3 becomes 03 and
                ' the strings sort in period order.
                If .txtPeriodo1.Text <> "    /" Then
                    where &= " AND LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(STR(MES)), 2) >= @periodo1"
                    parametros.Add(New SqlParameter("@periodo1", .txtPeriodo1.Text.Replace("/", "")))
                End If
                If .txtPeriodo2.Text <> "    /" Then
                    where &= " AND LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(STR(MES)), 2) <= @periodo2"
                    parametros.Add(New SqlParameter("@periodo2", .txtPeriodo2.Text.Replace("/", "")))
                End If
                If .txtPrestamo.Text <> "" Then
                    where &= " AND PLANILLAS_PRESTAMOS_MACRO.NUMERO_PRESTAMO = @prestamo"
                    parametros.Add(New SqlParameter("@prestamo", .txtPrestamo.Text))
                End If
                If .txtLegajo_deudor1.Text <> "" Then
                    where &= " AND LEGAJOS_PRESTAMOS_MACRO.LEGAJO = @legajo_deudor"
                    parametros.Add(New SqlParameter("@legajo_deudor", .txtLegajo_deudor1.Text))
                End If
                If .txtLegajo_pagador1.Text <> "" Then
                    where &= " AND PLANILLAS_PRESTAMOS_MACRO.LEGAJO_PAGADOR = @legajo_pagador"
                    parametros.Add(New SqlParameter("@legajo_pagador", .txtLegajo_pagador1.Text))
                End If

                where &= " AND (PLANILLAS_PRESTAMOS_MACRO.DESCONTAR = 1 AND " &
                IIf(.chkDescontar.Checked = True, " 1 = 1 ", " 1 = 0 ").ToString

                where &= " OR PLANILLAS_PRESTAMOS_MACRO.DESCONTAR = 0 AND " &
                IIf(.chkImpago.Checked = True, " 1 = 1 ", " 1 = 0 ").ToString & ")"


                ' The DESCONTAR clause built just above keeps rows with DESCONTAR = 1 only when
                ' chkDescontar is ticked and rows with DESCONTAR = 0 only when chkImpago is
                ' ticked. AND binds tighter than OR, so each box governs its own branch. With
                ' neither box ticked, no row matches.
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()
                    ' The LEFT JOINs keep installments that have no matching payer or debtor,
                    ' leaving those names null.
                    Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(STR(MES)), 2) AS PERIODO, PLANILLAS_PRESTAMOS_MACRO.NUMERO_PRESTAMO, LEGAJOS_DEUDOR.LEGAJO, LEGAJOS_DEUDOR.NOMBRE, PLANILLAS_PRESTAMOS_MACRO.IMPORTE, PLANILLAS_PRESTAMOS_MACRO.DESCONTAR, PLANILLAS_PRESTAMOS_MACRO.COMENTARIOS, PLANILLAS_PRESTAMOS_MACRO.LEGAJO_PAGADOR, LEGAJOS_PAGADOR.NOMBRE AS NOMBRE_PAGADOR FROM PLANILLAS_PRESTAMOS_MACRO LEFT JOIN LEGAJOS AS LEGAJOS_PAGADOR ON LEGAJOS_PAGADOR.LEGAJO = PLANILLAS_PRESTAMOS_MACRO.LEGAJO_PAGADOR LEFT JOIN LEGAJOS_PRESTAMOS_MACRO ON LEGAJOS_PRESTAMOS_MACRO.NUMERO_PRESTAMO = PLANILLAS_PRESTAMOS_MACRO.NUMERO_PRESTAMO LEFT JOIN LEGAJOS AS LEGAJOS_DEUDOR ON LEGAJOS_DEUDOR.LEGAJO = LEGAJOS_PRESTAMOS_MACRO.LEGAJO WHERE " & where, cn)
                        ' User input reaches the query only through these parameters; only fixed
                        ' text is concatenated into the SQL.
                        da.SelectCommand.Parameters.AddRange(parametros.ToArray())
                        Dim dt As New DataTable
                        da.Fill(dt)
                        dg.DataSource = dt
                    End Using
                End Using
            End If
            ' Runs whether or not the dialog was cancelled, so the filter dialog is always
            ' released.
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub cmdResumir_Click(sender As Object, e As EventArgs) Handles cmdResumir.Click
        ' Fails if no search has run, because the grid then has no DataTable bound.
        Dim dt As DataTable = dg.DataSource

        Dim importe_impago, importe_descontado As Decimal
        Dim cantidad_impago, cantidad_descontado As Integer

        importe_impago = 0
        importe_descontado = 0

        cantidad_impago = 0
        cantidad_descontado = 0

        For Each dr As DataRow In dt.Rows
            ' A true DESCONTAR counts a row as discounted and a false one as unpaid. For example,
            ' rows of 10 (discounted) and 5 (unpaid) give totals of 10.00, 5.00 and 15.00.
            If CBool(dr("descontar")) Then
                importe_descontado += CDec(dr("importe"))
                cantidad_descontado += 1
            Else
                importe_impago += CDec(dr("importe"))
                cantidad_impago += 1
            End If
        Next

        With frmMovimientosPrestamosMacroControldeCuentasResumir
            .txtCantidad_registros_impago.Text = cantidad_impago.ToString
            .txtCantidad_registros_descontado.Text = cantidad_descontado.ToString
            .txtCantidad_registros.Text = (cantidad_impago + cantidad_descontado).ToString

            ' Amounts are shown with two decimals, and the overall figures are the sums of the two
            ' groups.
            .txtTotal_importe_descontado.Text = Format(importe_descontado, "0.00")
            .txtTotal_importe_impago.Text = Format(importe_impago, "0.00")
            .txtTotal_importe.Text = Format(importe_impago + importe_descontado, "0.00")

            .ShowDialog()
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub frmMovimientosPrestamosMacroControldeCuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner each time it loads.
        Me.Left = 0
        Me.Top = 0
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
