' Compares the active employee records in the SQL Server LEGAJOS table with the USERINFO table of
' the CrossChex Access database, and sorts every ID into one of three lists: to add, to update or
' to remove. The sync button merges two ordered readers and fills three ListViews. Each save
' button then reads the IDs back from its ListView and calls oUSERINFO INSERT, UPDATE or DELETE
' against the CrossChex database, then clears that list. The save buttons act only on what the
' ListViews hold, so the sync must run first; the ID in sub-item 1 of each row is the state the
' handlers share.
Imports GalveTor
Imports BrimeLin
Imports LansaLin

Public Class frmHerramientasSincronizarCrossChex

  ''' <summary>
  ''' Built once, when the form is created, from oConfiguracionLocal.PATH_CROSSCHEX, so a later
  ''' change to that path is not seen by this form; the sync and all three save handlers use this
  ''' Jet 4.0 string.
  ''' </summary>
  Dim CADENA_CONEXION_OLEDB As String = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source=""" & oConfiguracionLocal.PATH_CROSSCHEX & "\CrossChex.MDB"";"

  Private Sub frmHerramientasSincronizarCrossChex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Top = 0
    Me.Left = 0
    Me.WindowState = FormWindowState.Maximized
  End Sub

  ''' <summary>
  ''' Both queries must be ordered ascending by the compared IDs for the merge to work. Example: SM
  ''' holds 1, 3, 5 and CrossChex holds 3, 4. The loop files 1 as an add, 3 as an update and 4 as a
  ''' removal, then stops when CrossChex ends; the tail then adds 5. The result is adds {1, 5},
  ''' updates {3} and removals {4}.
  ''' </summary>
  Private Sub SincronizarCrossChexToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SincronizarCrossChexToolStripButton1.Click
    Dim Altas As New List(Of Long)
    Dim Modificaciones As New List(Of Long)
    Dim Bajas As New List(Of Long)

    Me.Cursor = Cursors.WaitCursor
    Me.TareaToolStripStatusLabel1.Text = "Sincronizando..."
    Me.StatusStrip1.Refresh()
    Dim oConexionSM As SqlClient.SqlConnection = Nothing
    Dim oConexionCROSSCHEX As System.Data.OleDb.OleDbConnection = Nothing
    Try

      'CARGAMOS LOS LEGAJOS ACTIVOS DE SM
      oConexionSM = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      oConexionSM.Open()
      Dim oComandoSM As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE ACTIVO = 1 ORDER BY LEGAJO", oConexionSM)
      Dim dtrSM As SqlClient.SqlDataReader = oComandoSM.ExecuteReader

      'CARGAMOS LOS DATOS DE CROSSCHEX
      oConexionCROSSCHEX = New System.Data.OleDb.OleDbConnection(CADENA_CONEXION_OLEDB)
      oConexionCROSSCHEX.Open()
      Dim oComandoCROSSCHEX As New System.Data.OleDb.OleDbCommand("SELECT * FROM USERINFO ORDER BY USERID", oConexionCROSSCHEX)
      Dim dtrCROSSCHEX As System.Data.OleDb.OleDbDataReader = oComandoCROSSCHEX.ExecuteReader()

      'HACEMOS LOS CRUCES
      Dim finSM As Boolean = False
      Dim finCROSSCHEX As Boolean = False
      Dim avanzarSM As Boolean = True
      Dim avanzarCROSSCHEX As Boolean = True

      ' Each pass advances only the reader(s) whose row was filed last time, and files the smaller
      ' row under Altas, Modificaciones or Bajas by comparing LEGAJO and USERID as numbers.
      Do
        ' A reader that was not advanced keeps its end flag and its current row, and that row is
        ' compared again on the next pass.
        If avanzarSM Then finSM = Not dtrSM.Read
        If avanzarCROSSCHEX Then finCROSSCHEX = Not dtrCROSSCHEX.Read

        If Not (finSM Or finCROSSCHEX) Then
          If CLng(dtrSM.Item("LEGAJO")) < CLng(dtrCROSSCHEX.Item("USERID")) Then
            Altas.Add(dtrSM.Item("LEGAJO"))
            avanzarSM = True
            avanzarCROSSCHEX = False
          ElseIf CLng(dtrSM.Item("LEGAJO")) = CLng(dtrCROSSCHEX.Item("USERID")) Then
            Modificaciones.Add(dtrSM.Item("LEGAJO"))
            avanzarSM = True
            avanzarCROSSCHEX = True
          Else
            Bajas.Add(dtrCROSSCHEX.Item("USERID"))
            avanzarSM = False
            avanzarCROSSCHEX = True
          End If
        ElseIf finSM OrElse finCROSSCHEX Then
          Exit Do
        End If

      Loop

      ' Do...Loop While files the current row before calling Read, because the row the merge
      ' stopped on is still unfiled. If both readers end on the same pass, neither tail runs.
      If (Not finSM) And finCROSSCHEX Then
        Do
          Altas.Add(dtrSM.Item("LEGAJO"))
        Loop While dtrSM.Read
      End If

      If (Not finCROSSCHEX) And finSM Then
        Do
          Bajas.Add(dtrCROSSCHEX.Item("USERID"))
        Loop While dtrCROSSCHEX.Read
      End If

      ' Clearing first means each sync replaces the earlier results instead of adding to them.
      Me.lv1Altas.Items.Clear()
      Me.lv1Modificaciones.Items.Clear()
      Me.lv1Bajas.Items.Clear()

      For i As Int32 = 0 To Altas.Count - 1
        ' The first column stays blank; the ID goes into sub-item 1, which the save handlers parse
        ' back with Long.Parse.
        Dim item1 As ListViewItem = Me.lv1Altas.Items.Add("")
        item1.SubItems.Add(Altas(i).ToString)
        item1.SubItems.Add(oLEGAJOS.SELECT_NOMBRE(Altas(i)))
        item1.SubItems.Add(Format(oLEGAJOS.SELECT_INGRESO(Altas(i)), "dd/MM/yyyy"))
      Next i
      For i As Int32 = 0 To Modificaciones.Count - 1
        Dim item1 As ListViewItem = Me.lv1Modificaciones.Items.Add("")
        item1.SubItems.Add(Modificaciones(i).ToString)
        item1.SubItems.Add(oLEGAJOS.SELECT_NOMBRE(Modificaciones(i)))
        item1.SubItems.Add(Format(oLEGAJOS.SELECT_INGRESO(Modificaciones(i)), "dd/MM/yyyy"))
      Next i
      For i As Int32 = 0 To Bajas.Count - 1
        Dim item1 As ListViewItem = Me.lv1Bajas.Items.Add("")
        item1.SubItems.Add(Bajas(i).ToString)
        ' A removal ID comes from CrossChex and may have no LEGAJOS record, so its name and exit
        ' date are filled only when the record exists; otherwise the row shows just the ID.
        If oLEGAJOS.EXISTE(Bajas(i)) Then
          item1.SubItems.Add(oLEGAJOS.SELECT_NOMBRE(Bajas(i)))
          item1.SubItems.Add(Format(oLEGAJOS.SELECT_EGRESO(Bajas(i)), "dd/MM/yyyy"))
        End If
      Next i

    Catch ex As Exception
      ' An error is reported here, and the ListViews may then be left cleared or only partly
      ' filled.
      MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      If oConexionCROSSCHEX IsNot Nothing Then oConexionCROSSCHEX.Close()
      If oConexionSM IsNot Nothing Then oConexionSM.Close()
    End Try
    Me.TareaToolStripStatusLabel1.Text = ""
    Me.Cursor = Cursors.Default

    ' This reminder appears after every sync, including one that ended in an error.
    MessageBox.Show("Para grabar los cambios debe ingresar a cada solapa y Aplicar.", "ATENCION", MessageBoxButtons.OK)

  End Sub

  Private Sub GrabarAltasLV1ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarAltasLV1ToolStripButton1.Click
    ' Any answer other than No continues; No (Button2) is the default button.
    If MessageBox.Show("Este proceso agrega a CrossChex los registros de legjos conforme los nuevos datos de SM." & vbCrLf & "Continúa?", _
                       "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

      BarraProgresoToolStripProgressBar1.Visible = True
      Me.BarraProgresoToolStripProgressBar1.Minimum = 0
      ' With Maximum set to the item count, Value reaches Maximum at the last item.
      Me.BarraProgresoToolStripProgressBar1.Maximum = Me.lv1Altas.Items.Count
      Dim Indice = 0
      For Each i As ListViewItem In Me.lv1Altas.Items
        Dim LEGAJO As Long = Long.Parse(i.SubItems.Item(1).Text)
        ' Only the ID, the name and the entry date come from SM; every other argument is passed as
        ' a fixed value.
        oUSERINFO.INSERT(CADENA_CONEXION_OLEDB, LEGAJO, "", oLEGAJOS.SELECT_NOMBRE(LEGAJO), "", "", 1, _
                         "", Nothing, oLEGAJOS.SELECT_INGRESO(LEGAJO), "", "", "", "", "", "", "", "", _
                         "", False, False, False, "", 0, "", 0, 0, 0)
        Indice += 1
        BarraProgresoToolStripProgressBar1.Value = Indice
      Next
      ' Clearing the list stops a second click from inserting the same IDs again.
      Me.lv1Altas.Items.Clear()
      BarraProgresoToolStripProgressBar1.Visible = False
      MessageBox.Show("Los registros han sido grabados.", "ATENCION", MessageBoxButtons.OK)

    End If
  End Sub

  Private Sub GrabarModifLV1ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarModifLV1ToolStripButton2.Click
    If MessageBox.Show("Este proceso modifica de CrossChex los registros de legjos conforme los nuevos datos de SM." & vbCrLf & "Continúa?", _
                       "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

      BarraProgresoToolStripProgressBar1.Visible = True
      Me.BarraProgresoToolStripProgressBar1.Maximum = Me.lv1Modificaciones.Items.Count
      Dim Indice = 0
      For Each i As ListViewItem In Me.lv1Modificaciones.Items
        Dim LEGAJO As Long = Long.Parse(i.SubItems.Item(1).Text)
        ' The update writes the same fields as the insert, keyed by the ID read from sub-item 1.
        oUSERINFO.UPDATE(CADENA_CONEXION_OLEDB, LEGAJO, "", oLEGAJOS.SELECT_NOMBRE(LEGAJO), "", _
                         "", 1, "", Nothing, oLEGAJOS.SELECT_INGRESO(LEGAJO), "", "", "", "", "", "", "", "", "", _
                         False, False, False, "", 0, "", 0, 0, 0)
        Indice += 1
        BarraProgresoToolStripProgressBar1.Value = Indice
      Next
      Me.lv1Modificaciones.Items.Clear()
      BarraProgresoToolStripProgressBar1.Visible = False
      MessageBox.Show("Los registros han sido grabados.", "ATENCION", MessageBoxButtons.OK)

    End If
  End Sub

  Private Sub GrabarBajasLV1ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabarBajasLV1ToolStripButton3.Click
    If MessageBox.Show("Este proceso eliminará de CrossChex los registros de legjos sobrantes." & vbCrLf & "Continúa?", _
                       "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

      BarraProgresoToolStripProgressBar1.Visible = True
      Me.BarraProgresoToolStripProgressBar1.Maximum = Me.lv1Bajas.Items.Count
      Dim Indice = 0
      For Each i As ListViewItem In Me.lv1Bajas.Items
        Dim LEGAJO As Long = Long.Parse(i.SubItems.Item(1).Text)
        ' Removal needs only the ID; the name and date columns of the row are not used.
        oUSERINFO.DELETE(CADENA_CONEXION_OLEDB, LEGAJO)
        Indice += 1
        BarraProgresoToolStripProgressBar1.Value = Indice
      Next
      Me.lv1Bajas.Items.Clear()
      BarraProgresoToolStripProgressBar1.Visible = False
      MessageBox.Show("Los registros han sido grabados.", "ATENCION", MessageBoxButtons.OK)

    End If
  End Sub

  ''' <summary>
  ''' Closing the form drops any rows that were synced but never applied.
  ''' </summary>
  Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
    Me.Close()
  End Sub

End Class
