''' <summary>
''' Progress window shown (not modal) while a long process runs; the caller sets pb's range and
''' value and disposes the form when done.
''' </summary>
Public Class frmProgreso
End Class
