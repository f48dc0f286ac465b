Imports System.Collections
Imports System.Reflection

''' <summary>
''' Under Mono, Form.ShowDialog disables the other open forms and gives them back only when the
''' dialog raises FormClosed. Most dialogs of the program end by hiding themselves (Me.Hide), so
''' that the caller can still read them; such a dialog never raises FormClosed, and the forms it
''' disabled (frmMenu, the screen that opened it, an outer dialog) stay disabled: the program no
''' longer answers. Windows gives them back however the dialog ends. Each modal dialog on screen is
''' noted from Application.Idle, and when it hides the forms it disabled are given back. Where the
''' runtime keeps no such list (Windows), this does nothing.
''' </summary>
Module mDialogosOcultos
    Private ReadOnly deshabilitados As FieldInfo = GetType(Form).GetField("disabled_by_showdialog", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private ReadOnly dialogos As New List(Of Form)

    Public Sub Vigilar()
        If deshabilitados IsNot Nothing Then AddHandler Application.Idle, AddressOf Application_Idle
    End Sub

    Private Sub Application_Idle(sender As Object, e As EventArgs)
        dialogos.RemoveAll(Function(d) d.IsDisposed)
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible AndAlso Not dialogos.Contains(f) Then
                dialogos.Add(f)
                AddHandler f.VisibleChanged, AddressOf Dialogo_VisibleChanged
            End If
        Next
    End Sub

    Private Sub Dialogo_VisibleChanged(sender As Object, e As EventArgs)
        Dim dialogo = CType(sender, Form)
        If dialogo.Visible Then Exit Sub
        RemoveHandler dialogo.VisibleChanged, AddressOf Dialogo_VisibleChanged
        dialogos.Remove(dialogo)
        Dim lista = CType(deshabilitados.GetValue(dialogo), ArrayList)
        For Each f As Form In lista
            If Not f.IsDisposed Then f.Enabled = True
        Next
        lista.Clear()
    End Sub
End Module
