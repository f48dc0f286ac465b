' Edits one leave record for the employee number held in legajo. The constructor fills the two
' type combos from lookup tables before any field is set. The caller then sets legajo and, to edit
' an existing record, its original desde and hasta; leaving both dates at their default means a
' new record. Saving validates the input, counts overlapping leave rows in SQL, then inserts or
' updates through oLEGAJOS. cancelado stays True unless a save succeeds, so it reports the outcome
' once the form hides.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmPersonalLegajosLicencias2

    Public legajo As Long
    ''' <summary>
    ''' CDate(Nothing) is the default DateTime (year 1, midnight). It is used as the "not set"
    ''' marker, and leaving both desde and hasta at it selects insert mode everywhere.
    ''' </summary>
    Public desde As DateTime = CDate(Nothing)
    Public hasta As DateTime = CDate(Nothing)
    ''' <summary>
    ''' Starts True, and only a successful insert or update sets it to False, so closing or failing
    ''' leaves it True.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmPersonalLegajosLicencias2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only desde is tested, so edit mode must set both dates for the text boxes to show a real
        ' range.
        If desde <> CDate(Nothing) Then
            txtDesde.Text = Format(desde, "dd/MM/yyyy")
            txtHasta.Text = Format(hasta, "dd/MM/yyyy")
        End If

    End Sub

    Private Sub txtDesde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' The checks run in order, and the first failure focuses its field and exits before any
    ''' database access.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        If Not IsDate(txtDesde.Text) Then
            MessageBox.Show("Fecha desde incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        If Not IsDate(txtHasta.Text) Then
            MessageBox.Show("Fecha hasta incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        If IsNothing(txtTipo.SelectedValue) Then
            MessageBox.Show("Indique el tipo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.Focus()
            Exit Sub
        End If

        'validacion de fechas conflictivas
        If desde = CDate(Nothing) And hasta = CDate(Nothing) Then
            ' Two ranges overlap when the existing DESDE is on or before the new end and the
            ' existing HASTA is on or after the new start. For example, a new range of 10/03 to
            ' 15/03 against a stored 14/03 to 20/03 gives a count of 1 and is rejected. Bounds are
            ' inclusive, so a stored range ending on 10/03 also conflicts. Dates are sent as
            ' yyyyMMdd strings so SQL Server reads them regardless of locale.
            Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConn.Open()
                Using oCmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_LICENCIAS" & _
                                        " WHERE LEGAJO = " & legajo & _
                                        " AND DESDE <= '" & Format(Date.Parse(txtHasta.Text), "yyyyMMdd") & "'" & _
                                        " AND HASTA >= '" & Format(Date.Parse(txtDesde.Text), "yyyyMMdd") & "'", oConn)
                    If CInt(oCmd.ExecuteScalar()) > 0 Then
                        MessageBox.Show("El rango de fechas entra en conflicto con otras licencias o suspenciones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End Using
            End Using
        Else
            Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConn.Open()
                ' Edit mode adds two inequality filters on the original dates to keep the record
                ' being edited out of the count. Any row whose DESDE equals the original start, or
                ' whose HASTA equals the original end, is also left out.
                Using oCmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_LICENCIAS" & _
                                        " WHERE LEGAJO = " & legajo & _
                                        " AND DESDE <= '" & Format(Date.Parse(txtHasta.Text), "yyyyMMdd") & "'" & _
                                        " AND HASTA >= '" & Format(Date.Parse(txtDesde.Text), "yyyyMMdd") & "'" & _
                                        " AND DESDE <> '" & Format(desde, "yyyyMMdd") & "'" & _
                                        " AND HASTA <> '" & Format(hasta, "yyyyMMdd") & "'", oConn)
                    If CInt(oCmd.ExecuteScalar()) > 0 Then
                        MessageBox.Show("El rango de fechas entra en conflicto con otras licencias o suspenciones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End Using
            End Using
        End If

        'grabo el registro
        If desde = CDate(Nothing) And hasta = CDate(Nothing) Then
            Try
                ' The dates already passed IsDate, so Date.Parse reads them the same way. The
                ' combo values are converted to Byte and Short for the insert call.
                oLEGAJOS.INSERT_LICENCIAS(legajo, CByte(txtTipo_causal.SelectedValue), Date.Parse(txtDesde.Text), Date.Parse(txtHasta.Text), CShort(txtTipo.SelectedValue), chkPresentismo.Checked, txtComentarios.Text)
                cancelado = False
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Hide rather than Close keeps the instance alive, so legajo, cancelado and the
                ' fields can still be read afterwards.
                Me.Hide()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            Try
                ' The original desde and hasta are passed before the new dates, which lets the
                ' update locate the stored row even when its dates change.
                oLEGAJOS.UPDATE_LICENCIAS(legajo, CByte(txtTipo_causal.SelectedValue), desde, hasta, Date.Parse(txtDesde.Text), Date.Parse(txtHasta.Text), CShort(txtTipo.SelectedValue), chkPresentismo.Checked, txtComentarios.Text)
                cancelado = False
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Hide()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Each lookup list displays "code - description", built with LTRIM(STR(TIPO)), and stores the
    ''' numeric TIPO as its value. Setting SelectedIndex to -1 starts with nothing chosen, so the
    ''' save check on txtTipo makes the user pick a type.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Fill opens and closes the connection itself, and both queries share this one connection
        ' object.
        Using oConn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Using oDA = New SqlClient.SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_LICENCIA ORDER BY TIPO", oConn)
                Dim oDT As New DataTable
                oDA.Fill(oDT)
                txtTipo.DataSource = oDT
                txtTipo.DisplayMember = "DESCRIPCION"
                txtTipo.ValueMember = "TIPO"
                txtTipo.SelectedIndex = -1
            End Using

            Using oDA = New SqlClient.SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CAUSAL_LICENCIA ORDER BY TIPO", oConn)
                Dim oDT As New DataTable
                oDA.Fill(oDT)
                With txtTipo_causal
                    .DataSource = oDT
                    .DisplayMember = "DESCRIPCION"
                    .ValueMember = "TIPO"
                    .SelectedIndex = -1
                End With
            End Using
        End Using

    End Sub

    Private Sub txtTipo_causal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_causal.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
