' Inserts one CONCEPTOS_TIPOS_LIQUIDACION row pairing a concept code with the given TIPO string,
' inside the caller's SqlTransaction. oCONCEPTOS calls it once per Conceptos2 item when creating
' or rebuilding a concept.
Imports System.Data.SqlClient

Public Class oCONCEPTOS_TIPOS_LIQUIDACION

   Public Shared Sub INSERT_CONCEPTOS_TIPOS_LIQUIDACION(ByVal trs As SqlTransaction,
                                                        ByVal codigo As Long,
                                                        ByVal tipo_liquidacion As String)
      Dim comando_insert As New SqlCommand("INSERT INTO CONCEPTOS_TIPOS_LIQUIDACION (CODIGO, TIPO) VALUES (@CODIGO, @TIPO)", trs.Connection, trs)
      comando_insert.Parameters.AddWithValue("@CODIGO", codigo)
      comando_insert.Parameters.AddWithValue("@TIPO", tipo_liquidacion)
      comando_insert.ExecuteNonQuery()
   End Sub

End Class
