' Shows the family members stored under one legajo in a grid and lets the user add, edit or delete
' them through the frmPersonalLegajosFamiliares2 dialog. On load, one SQL query fills a DataTable,
' computes each member's age at a cutoff date, and binds the table to the grid through a
' BindingSource. Each add or edit copies values into the dialog, shows it modally, and saves
' through oLEGAJOS_FAMILIARES only if it was not cancelled. The same change is then applied to the
' local DataTable, so the grid refreshes without a new query. The caller must set legajo before
' the form loads.
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Public Class frmPersonalLegajosFamiliares1

    ''' <summary>
    ''' Holds the grid's rows. It is keyed on numero_documento so the edit and delete handlers can
    ''' locate rows with Rows.Find.
    ''' </summary>
    Dim dt As New DataTable
    Dim bs As New BindingSource

    ''' <summary>
    ''' Read by the Load query and passed to the dialog and to every INSERT, UPDATE and DELETE call,
    ''' so it has to be assigned before Show.
    ''' </summary>
    Public legajo As Long

    ''' <summary>
    ''' Cutoff date that the SQL age calculation measures against.
    ''' </summary>
    Private fecha_hasta_edad As Date
    Private Sub frmPersonalLegajosFamiliares1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not ANIO_ACTIVADO = Nothing Then
            ' Day 0 of the next month gives the last day of the active month. For example,
            ' MES_ACTIVADO = 2 gives DateSerial(year, 3, 0), the last day of February. For 12,
            ' month 13 rolls into January of the next year, so day 0 is 31 December.
            fecha_hasta_edad = DateSerial(ANIO_ACTIVADO, MES_ACTIVADO + 1, 0)
        Else
            ' With no active period, ages are measured to the first day of the current month
            ' instead.
            fecha_hasta_edad = DateSerial(Year(Date.Today), Month(Date.Today), 1)
            MessageBox.Show("No hay una liquidación activa. La edad se calculará considerando el " & Format(fecha_hasta_edad, "dd/MM/yyyy") & " como fecha del sistema.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            ' DATEDIFF(YEAR) only counts year boundaries crossed, so the query subtracts one when
            ' the cutoff's zero-padded MMdd sorts before the birthday's MMdd. For example, birth
            ' 0815 and cutoff 0731 give "0731" < "0815", so one year is taken off. A NULL
            ' NACIMIENTO gives EDAD 0. Because of the INNER JOIN, members whose
            ' TIPO_CONSTANCIA_ESCOLAR has no match are not listed.
            Using sql As New SqlClient.SqlDataAdapter("SELECT *, LTRIM(STR(TIPOS_CONSTANCIA_ESCOLAR.TIPO)) + ' - ' + TIPOS_CONSTANCIA_ESCOLAR.DESCRIPCION AS DESCRIPCION_TIPO_CONSTANCIA_ESCOLAR, CASE WHEN NOT NACIMIENTO IS NULL THEN (CASE WHEN @FECHA_MMDD < RIGHT('00' + LTRIM(STR(MONTH(NACIMIENTO))),2) + RIGHT('00' + LTRIM(STR(DAY(NACIMIENTO))),2) THEN DATEDIFF(YEAR,NACIMIENTO, @FECHA_HASTA) -1 ELSE DATEDIFF(YEAR,NACIMIENTO, @FECHA_HASTA) END) ELSE 0 END AS EDAD FROM LEGAJOS_FAMILIARES INNER JOIN TIPOS_CONSTANCIA_ESCOLAR ON TIPOS_CONSTANCIA_ESCOLAR.TIPO = LEGAJOS_FAMILIARES.TIPO_CONSTANCIA_ESCOLAR WHERE LEGAJO = @LEGAJO ORDER BY NACIMIENTO DESC", cn)

                ' Passed as text so the SQL can compare it character by character with the
                ' birthday's MMdd string.
                sql.SelectCommand.Parameters.AddWithValue("@FECHA_MMDD", Format(fecha_hasta_edad, "MMdd"))
                ' The yyyyMMdd form converts to a date in SQL Server regardless of language
                ' settings.
                sql.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta_edad, "yyyyMMdd"))
                sql.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)

                sql.Fill(dt)

                bs.DataSource = dt
                ' The view sorts ascending by birth date, which replaces the DESC order from the
                ' query.
                bs.Sort = "NACIMIENTO"
                ' The grid uses its designer-defined dgc columns, which the handlers below read by
                ' name.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs

                ' The key is set after Fill. Setting it throws if two loaded rows share a
                ' numero_documento.
                dt.PrimaryKey = New DataColumn() {dt.Columns("numero_documento")}

            End Using

        End Using
    End Sub

    Private Sub cmdNuevoFamiliar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoFamiliar.Click

        ' Uses the dialog's default instance, so the fields are reset here before each new entry.
        With frmPersonalLegajosFamiliares2

            .legajo = Me.legajo
            .Numero_documento = 0
            .txtParentesco.SelectedIndex = 0
            .txtEstudio.SelectedIndex = 0
            .txtSalud.SelectedIndex = 0
            .txtSexo.SelectedIndex = 0
            .txtAlta.Text = Format(Date.Today, "dd/MM/yyyy")
            .txtAnio_lectivo.Text = "0"
            .chkActivo.Checked = True
            .txtGrupo_familiar.SelectedIndex = 0

            .ShowDialog()

            If Not .Cancelado Then

                Try

                    ' A blank birth date is sent as Date.MinValue. Any parse failure throws before
                    ' INSERT runs, so the Catch shows the message and nothing is saved.
                    oLEGAJOS_FAMILIARES.INSERT(Me.legajo, .txtNombre.Text, .txtApellido_casado.Text, .txtTipo_documento.Text, Long.Parse(.txtNumero_documento.Text), If(IsDate(.txtNacimiento.Text), Date.Parse(.txtNacimiento.Text), Date.MinValue), .txtSexo.Text, .txtNacionalidad.Text, .txtParentesco.Text, .txtEstudio.Text, Short.Parse(.txtAnio_lectivo.Text), CByte(.txtTipo_constancia_escolar.SelectedValue), .txtSalud.Text, Date.Parse(.txtAlta.Text), .chkAdherente_OS.Checked, .chkAdherente_SF.Checked, CShort(.txtGrupo_familiar.SelectedIndex), .chkActivo.Checked)

                    ' Adds the saved record to dt by hand, so the grid shows it without a reload.
                    ' EDAD is not set here and stays empty until the form is opened again.
                    Dim Fila As DataRow = dt.NewRow()

                    Fila.Item("legajo") = Me.legajo
                    Fila.Item("nombre") = .txtNombre.Text
                    Fila.Item("apellido_casado") = .txtApellido_casado.Text
                    Fila.Item("tipo_documento") = .txtTipo_documento.Text
                    ' Stored as an Integer, the same type Find uses just below to locate the row.
                    Fila.Item("numero_documento") = Integer.Parse(.txtNumero_documento.Text)

                    ' A non-date entry, such as the empty mask, is stored as DBNull. This matches
                    ' what the SQL returns for a missing birth date.
                    If IsDate(.txtNacimiento.Text) Then Fila.Item("nacimiento") = CDate(.txtNacimiento.Text) Else Fila.Item("nacimiento") = DBNull.Value

                    Fila.Item("sexo") = .txtSexo.Text
                    Fila.Item("nacionalidad") = .txtNacionalidad.Text
                    Fila.Item("parentesco") = .txtParentesco.Text
                    Fila.Item("estudio") = .txtEstudio.Text
                    Fila.Item("anio_lectivo") = .txtAnio_lectivo.Text
                    ' Takes the combo's displayed text so the grid column matches the "TIPO -
                    ' DESCRIPCION" text built in the query.
                    Fila.Item("descripcion_tipo_constancia_escolar") = .txtTipo_constancia_escolar.Text
                    Fila.Item("salud") = .txtSalud.Text
                    Fila.Item("alta") = CDate(.txtAlta.Text)
                    Fila.Item("adherente_os") = .chkAdherente_OS.Checked
                    Fila.Item("adherente_sf") = .chkAdherente_SF.Checked
                    Fila.Item("grupo_familiar") = .txtGrupo_familiar.SelectedIndex
                    Fila.Item("activo") = .chkActivo.Checked


                    ' Adding a document number already in dt violates the primary key and goes to
                    ' the Catch.
                    dt.Rows.Add(Fila)

                    ' Moves the grid selection to the new row.
                    bs.Position = bs.Find("NUMERO_DOCUMENTO", Integer.Parse(.txtNumero_documento.Text))

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            .Close()

        End With

    End Sub

    Private Sub cmdModificarFamiliar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarFamiliar.Click

        ' Does nothing when no grid row is selected.
        If Not IsNothing(dg.CurrentRow) Then

            With frmPersonalLegajosFamiliares2

                .legajo = Me.legajo
                ' The document fields are locked because numero_documento is the key used to find
                ' the row after saving.
                .Numero_documento = CInt(dg.CurrentRow.Cells("dgcNumero_documento").Value)
                .txtTipo_documento.Enabled = False
                .txtNumero_documento.Enabled = False

                ' Reads the name by column position, unlike the other fields, which are read by
                ' column name.
                .txtNombre.Text = dg.CurrentRow.Cells(1).Value.ToString
                .txtApellido_casado.Text = dg.CurrentRow.Cells("dgcApellido_casado").Value.ToString
                .txtTipo_documento.Text = dg.CurrentRow.Cells("dgcTipo_documento").Value.ToString
                .txtNumero_documento.Text = dg.CurrentRow.Cells("dgcNumero_documento").Value.ToString
                .txtParentesco.Text = dg.CurrentRow.Cells("dgcParentesco").Value.ToString

                If IsDBNull(dg.CurrentRow.Cells("dgcNacimiento").Value) Then
                    ' The empty mask text marks a missing birth date, so the IsDate checks later
                    ' keep it as no date.
                    .txtNacimiento.Text = "  /  /"
                Else
                    .txtNacimiento.Text = Format(dg.CurrentRow.Cells("dgcNacimiento").Value, "dd/MM/yyyy")
                End If

                ' Shows the age computed by the Load query. It is not recalculated if the birth
                ' date is edited.
                .txtEdad.Text = dg.CurrentRow.Cells("dgcEdad").Value.ToString
                .txtEstudio.Text = dg.CurrentRow.Cells("dgcEstudio").Value.ToString
                .txtAnio_lectivo.Text = dg.CurrentRow.Cells("dgcAnio_lectivo").Value.ToString
                .txtTipo_constancia_escolar.Text = dg.CurrentRow.Cells("dgcTipo_constancia_escolar").Value.ToString
                .txtSalud.Text = dg.CurrentRow.Cells("dgcSalud").Value.ToString
                .txtNacionalidad.Text = dg.CurrentRow.Cells("dgcNacionalidad").Value.ToString
                .txtSexo.Text = dg.CurrentRow.Cells("dgcSexo").Value.ToString
                .txtAlta.Text = Format(dg.CurrentRow.Cells("dgcAlta").Value, "dd/MM/yyyy")
                .chkAdherente_OS.Checked = CBool(dg.CurrentRow.Cells("dgcAdherente_os").Value)
                .chkAdherente_SF.Checked = CBool(dg.CurrentRow.Cells("dgcAdherente_sf").Value)
                .chkActivo.Checked = CBool(dg.CurrentRow.Cells("dgcActivo").Value)
                ' The grupo_familiar value is used directly as the combo index, matching how the
                ' handlers store SelectedIndex.
                .txtGrupo_familiar.SelectedIndex = CInt(dg.CurrentRow.Cells("dgcGrupo_familiar").Value)

                .ShowDialog()

                If Not .Cancelado Then
                    Try

                        oLEGAJOS_FAMILIARES.UPDATE(Me.legajo, .txtNombre.Text, .txtApellido_casado.Text, .txtTipo_documento.Text, Long.Parse(.txtNumero_documento.Text), If(IsDate(.txtNacimiento.Text), Date.Parse(.txtNacimiento.Text), Date.MinValue), .txtSexo.Text, .txtNacionalidad.Text, .txtParentesco.Text, .txtEstudio.Text, Short.Parse(.txtAnio_lectivo.Text), CByte(.txtTipo_constancia_escolar.SelectedValue), .txtSalud.Text, Date.Parse(.txtAlta.Text), .chkAdherente_OS.Checked, .chkAdherente_SF.Checked, CShort(.txtGrupo_familiar.SelectedIndex), .chkActivo.Checked)

                        ' Locates the cached row through the primary key set in Load. The row is
                        ' then updated in place so the bound grid refreshes.
                        Dim Fila As DataRow = dt.Rows.Find(Integer.Parse(.txtNumero_documento.Text))

                        Fila.Item("nombre") = .txtNombre.Text
                        Fila.Item("apellido_casado") = .txtApellido_casado.Text
                        Fila.Item("tipo_documento") = .txtTipo_documento.Text

                        If IsDate(.txtNacimiento.Text) Then Fila.Item("nacimiento") = CDate(.txtNacimiento.Text) Else Fila.Item("nacimiento") = DBNull.Value

                        Fila.Item("sexo") = .txtSexo.Text
                        Fila.Item("nacionalidad") = .txtNacionalidad.Text
                        Fila.Item("parentesco") = .txtParentesco.Text
                        Fila.Item("estudio") = .txtEstudio.Text
                        Fila.Item("anio_lectivo") = .txtAnio_lectivo.Text
                        Fila.Item("descripcion_tipo_constancia_escolar") = .txtTipo_constancia_escolar.Text
                        Fila.Item("salud") = .txtSalud.Text
                        Fila.Item("alta") = CDate(.txtAlta.Text)
                        Fila.Item("adherente_os") = .chkAdherente_OS.Checked
                        Fila.Item("adherente_sf") = .chkAdherente_SF.Checked
                        Fila.Item("grupo_familiar") = .txtGrupo_familiar.SelectedIndex
                        Fila.Item("activo") = .chkActivo.Checked

                        ' Re-selects the edited row, whose position may have changed under the
                        ' birth-date sort.
                        bs.Position = bs.Find("NUMERO_DOCUMENTO", .txtNumero_documento.Text)

                        MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If

                .Close()

            End With

        End If

    End Sub

    Private Sub cmdBorrarFamiliar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarFamiliar.Click

        If Not IsNothing(dg.CurrentRow) Then
            ' No is the default button. Any answer other than No goes ahead with the delete.
            If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then

                Try

                    ' The database delete runs first. The local row is removed only if that call
                    ' does not throw.
                    oLEGAJOS_FAMILIARES.DELETE(Me.legajo, Long.Parse(dg.CurrentRow.Cells("dgcNumero_documento").Value.ToString))

                    ' Finds the row by the selected cell's value through the dt primary key.
                    dt.Rows.Remove(dt.Rows.Find(dg.CurrentRow.Cells("dgcNumero_documento").Value))

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub
End Class
