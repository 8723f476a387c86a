Imports System.IO.Ports
Imports System.IO.File
Imports Selverix.SpeciesClass
Imports Selverix.FileClass

Partial Public Class FormReaderSettings
    Inherits System.Windows.Forms.Form

End Class
