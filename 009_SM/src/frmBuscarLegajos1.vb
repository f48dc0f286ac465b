' Lets the user choose filters for rows of the LEGAJOS table and turns them into SQL condition
' text. On load, two combo boxes are filled from the database, each with an extra blank row.
' Accept validates the masked date fields, builds SQL_WHERE from every filled-in control, sets
' Cancelado to False and hides the form. Cancel sets Cancelado to True and hides it. Because the
' form is hidden rather than closed, both public fields stay readable afterwards. The category
' range fields can be filled from a frmBuscarCategoria1 dialog, opened by button or by F3.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports BrimeLin
Public Class frmBuscarLegajos1

    ''' <summary>
    ''' Starts True, so any exit other than Accept reports a cancel; only cmdAceptar_Click sets it
    ''' to False.
    ''' </summary>
    Public Cancelado As Boolean = True
    ''' <summary>
    ''' Holds condition text without the WHERE keyword. After Accept it is never empty: either
    ''' conditions joined by AND, or "1 = 1".
    ''' </summary>
    Public SQL_WHERE As String

    Private Sub frmBuscarLegajos1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Situaciones de revista
        Using DA = New SqlDataAdapter("SELECT CODIGO, LTRIM(STR(CODIGO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SITUACIONES_REVISTA ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' The appended blank row has DBNull in both columns. A DataView sorted ascending
            ' places nulls first, so SelectedIndex 0 selects this blank entry, meaning no
            ' situation filter.
            Dim DT As New DataTable
            DA.Fill(DT)
            Dim NewRow = DT.NewRow
            DT.Rows.Add(NewRow)
            Dim BS As New BindingSource
            BS.DataSource = DT
            BS.Sort = "CODIGO"
            txtSituacion.DataSource = BS
            txtSituacion.DisplayMember = "DESCRIPCION"
            txtSituacion.ValueMember = "CODIGO"
            txtSituacion.SelectedIndex = 0
        End Using

        'Funciones
        Using DA = New SqlDataAdapter("SELECT FUNCION FROM LEGAJOS WHERE NOT FUNCION IS NULL GROUP BY FUNCION", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Dim NewRow As DataRow
            Dim DT As New DataTable
            Dim BS As New BindingSource
            DA.Fill(DT)
            NewRow = DT.NewRow
            ' This blank row gives an empty choice in the list. SelectedIndex -1 starts with no
            ' selection, and the filter reads Text, so empty text means no FUNCION condition.
            DT.Rows.Add(NewRow)
            BS.DataSource = DT
            BS.Sort = "FUNCION"
            txtFuncion.DataSource = BS
            txtFuncion.DisplayMember = "FUNCION"
            txtFuncion.ValueMember = "FUNCION"
            txtFuncion.SelectedIndex = -1
        End Using
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' "  /  /" is the text of an untouched date mask, so only typed dates are validated. On
        ' error it selects the second tab, then focuses the bad field and stops before SQL_WHERE
        ' is touched.
        If Not txtIngreso_desde.Text = "  /  /" And Not IsDate(txtIngreso_desde.Text) Then
            TabControl1.SelectedIndex = 1
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIngreso_desde.Focus()
            Exit Sub
        End If
        If Not txtIngreso_hasta.Text = "  /  /" And Not IsDate(txtIngreso_hasta.Text) Then
            TabControl1.SelectedIndex = 1
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIngreso_hasta.Focus()
            Exit Sub
        End If
        If Not txtEgreso_desde.Text = "  /  /" And Not IsDate(txtEgreso_desde.Text) Then
            TabControl1.SelectedIndex = 1
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEgreso_desde.Focus()
            Exit Sub
        End If
        If Not txtEgreso_hasta.Text = "  /  /" And Not IsDate(txtEgreso_hasta.Text) Then
            TabControl1.SelectedIndex = 1
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEgreso_hasta.Focus()
            Exit Sub
        End If

        ' Each condition is added as " AND ...", and the leading five characters are stripped at
        ' the end.
        SQL_WHERE = ""
        ' A legajo number overrides every other field; only the Activos/Bajas condition is still
        ' added.
        If txtLegajo.Text <> "" Then
            ' Parsing to Long means only a number is inserted, so no quotes are needed;
            ' non-numeric text raises an exception here.
            SQL_WHERE = SQL_WHERE & " AND LEGAJO = " & Long.Parse(txtLegajo.Text)
        Else
            If txtNombre.Text <> "" Then
                ' Single quotes are doubled for the SQL literal, and the trailing % makes this a
                ' prefix match on NOMBRE.
                SQL_WHERE = SQL_WHERE & " AND NOMBRE LIKE '" & txtNombre.Text.Replace("'", "''") + "%'"
            End If
            If txtNumero_documento.Text <> "" Then
                SQL_WHERE = SQL_WHERE & " AND NUMERO_DOCUMENTO = " & Long.Parse(txtNumero_documento.Text)
            End If
            If txtSexo.Text <> "" Then
                SQL_WHERE = SQL_WHERE & " AND SEXO = '" & txtSexo.Text & "'"
            End If
            If txtEstado_civil.Text <> "" Then
                SQL_WHERE = SQL_WHERE & " AND ESTADO_CIVIL = '" & txtEstado_civil.Text & "'"
            End If
            If txtCuil.Text <> "  -        -" Then
                ' Removes the mask dashes. Example: "20-12345678-9" gives Left 2 = "20", Mid(4, 8)
                ' = "12345678" and Right 1 = "9", so the condition is CUIL = '20123456789'.
                SQL_WHERE = SQL_WHERE & " AND CUIL = '" & Microsoft.VisualBasic.Left(txtCuil.Text, 2) & Mid(txtCuil.Text, 4, 8) & Microsoft.VisualBasic.Right(txtCuil.Text, 1) & "'"
            End If
            ' The blank combo row yields DBNull here, which skips the condition.
            If txtSituacion.SelectedValue IsNot DBNull.Value Then
                SQL_WHERE = SQL_WHERE & " AND CODIGO_SITUACION = " & CShort(txtSituacion.SelectedValue)
            End If
            If txtCondicion.Text <> "" Then
                SQL_WHERE = SQL_WHERE & " AND CONDICION = '" & txtCondicion.Text & "'"
            End If
            If txtFuncion.Text <> "" Then
                SQL_WHERE = SQL_WHERE & " AND FUNCION = '" & txtFuncion.Text.Replace("'", "''") & "'"
            End If
            If txtCodigo_categoria_desde.Text <> "" Then
                SQL_WHERE = SQL_WHERE & " AND CODIGO_CATEGORIA >= " & Integer.Parse(txtCodigo_categoria_desde.Text)
            End If
            If txtCodigo_categoria_hasta.Text <> "" Then
                SQL_WHERE = SQL_WHERE & " AND CODIGO_CATEGORIA <= " & Integer.Parse(txtCodigo_categoria_hasta.Text)
            End If
            If Not txtIngreso_desde.Text = "  /  /" Then
                ' The yyyyMMdd string form is read by SQL Server the same way whatever the
                ' session's date format setting.
                SQL_WHERE = SQL_WHERE & " AND INGRESO >= '" & Format(CDate(txtIngreso_desde.Text), "yyyyMMdd") & "'"
            End If
            If Not txtIngreso_hasta.Text = "  /  /" Then
                SQL_WHERE = SQL_WHERE & " AND INGRESO <= '" & Format(CDate(txtIngreso_hasta.Text), "yyyyMMdd") & "'"
            End If
            If Not txtEgreso_desde.Text = "  /  /" Then
                SQL_WHERE = SQL_WHERE & " AND EGRESO >= '" & Format(CDate(txtEgreso_desde.Text), "yyyyMMdd") & "'"
            End If
            If Not txtEgreso_hasta.Text = "  /  /" Then
                SQL_WHERE = SQL_WHERE & " AND EGRESO <= '" & Format(CDate(txtEgreso_hasta.Text), "yyyyMMdd") & "'"
            End If
        End If
        ' Added only when at least one box is unchecked. AND binds tighter than OR. With Activos
        ' checked and Bajas unchecked, the text is "(ACTIVO = 1 AND 1 = 1 OR ACTIVO = 0 AND 1 =
        ' 0)", which matches only ACTIVO = 1. With both boxes unchecked, no row matches.
        If Not chkActivos.Checked Or Not chkBajas.Checked Then
            SQL_WHERE = SQL_WHERE & " AND (ACTIVO = 1 AND 1 = " & IIf(chkActivos.Checked, "1", "0").ToString & " OR ACTIVO = 0 AND 1 = " & IIf(chkBajas.Checked, "1", "0").ToString & ")"
        End If

        If SQL_WHERE <> "" Then
            ' Drops the first " AND ", so " AND LEGAJO = 12" becomes "LEGAJO = 12".
            SQL_WHERE = SQL_WHERE.Substring(5)
        Else
            ' With no criteria, "1 = 1" keeps the text a valid condition that matches every row.
            SQL_WHERE = "1 = 1"
        End If

        ' Se cerró correctamente el formulario (presionando ACEPTAR)
        Cancelado = False
        ' Hide keeps the instance alive, so SQL_WHERE and Cancelado can still be read.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' F12 runs the same validation and building as the Accept button.
    ''' </summary>
    Private Sub frmBuscarLegajos1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' F3 opens the category search. SuppressKeyPress keeps the key from reaching the text box.
    ''' </summary>
    Private Sub txtCodigo_categoria_desde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_desde.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            cmdBuscarCategoriaDesde_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_categoria_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_hasta.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            cmdBuscarCategoriaHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_categoria_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarCategoriaDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaDesde.Click
        ' My.Forms hands back its default instance. Disposing it below means the next access
        ' creates a fresh one, so no earlier state carries over.
        Dim NewForm As frmBuscarCategoria1 = My.Forms.frmBuscarCategoria1
        NewForm.ShowDialog()
        ' Codigo is copied only when the dialog reports it was not cancelled.
        If Not NewForm.Cancelado Then
            txtCodigo_categoria_desde.Text = NewForm.Codigo.ToString
            txtCodigo_categoria_desde.Focus()
        End If
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    Private Sub cmdBuscarCategoriaHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaHasta.Click
        ' This is the same flow as the lower-bound button, but it fills the upper bound of the
        ' category range.
        Dim NewForm As frmBuscarCategoria1 = My.Forms.frmBuscarCategoria1
        NewForm.ShowDialog()
        If Not NewForm.Cancelado Then
            txtCodigo_categoria_hasta.Text = NewForm.Codigo.ToString
            txtCodigo_categoria_hasta.Focus()
        End If
        NewForm.Dispose()
        NewForm = Nothing
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        'Form cerrado cancelando la operación
        Cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The masked CUIL and date fields use the Entero mode, like the legajo and document fields
    ''' that are parsed as numbers.
    ''' </summary>
    Private Sub txtCuil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuil.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEgreso_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEgreso_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEgreso_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEgreso_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEstado_civil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEstado_civil.KeyPress
        ' Sex, civil status, function and situation use the Otros mode. Sex and civil status are
        ' inserted between quotes without doubling.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFuncion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFuncion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtIngreso_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIngreso_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIngreso_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSexo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSituacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSituacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        ' The name uses the Mayusculas mode, and cmdAceptar_Click matches it by LIKE prefix.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

End Class
