''' <summary>
''' The installed version. Its date is the date of the newest database upgrade step it carries
''' (VERSION001152.ACTUALIZA1152).
''' </summary>
Module mVERSION
    Public Const CONST_FECHA_VERSION_INSTALADA As Date = #11/26/2025#
End Module
