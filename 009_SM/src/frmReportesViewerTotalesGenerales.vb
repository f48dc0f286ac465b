' Declares a form class with no members, handlers or state of its own.
Imports SM
Public Class frmReportesViewerTotalesGenerales

End Class
