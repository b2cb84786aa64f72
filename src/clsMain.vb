''' <summary>
''' The program's main helpers. frmReportFCSheet3 imports this module; the shared helpers it
''' calls live in Module1, ModuleTools and ModuleVariable, so it holds no members of its own.
''' </summary>
Public Module clsMain
End Module
