''' <summary>
''' Names of the months, from January at index 0, as the period trees show them.
''' </summary>
Module mMeses
    Public ReadOnly gMeses As String() = {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"}
End Module
