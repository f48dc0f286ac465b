' Adds one CONCEPTOS_CONVENIOS row linking a concept code to a convenio code. It runs on the
' caller's transaction connection, so it commits or rolls back with the concept.
Imports System.Data.SqlClient

Public Class oCONCEPTOS_CONVENIOS

   Public Shared Sub INSERT_CONCEPTOS_CONVENIOS(ByVal trs As SqlTransaction, ByVal codigo As Long, ByVal codigo_convenio As Integer)

      Dim command As New SqlCommand("INSERT INTO CONCEPTOS_CONVENIOS (CODIGO, CODIGO_CONVENIO) VALUES (@CODIGO, @CODIGO_CONVENIO)", trs.Connection, trs)
      command.Parameters.AddWithValue("@CODIGO", codigo)
      command.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
      command.ExecuteNonQuery()

   End Sub

End Class
