Option Strict Off
Option Explicit On
''' <summary>
''' The default instance of Excel's Global object, through which the report writers read the
''' Excel user name.
''' </summary>
Friend Module UpgradeSupport
    Friend ExcelGlobal_definst As New Microsoft.Office.Interop.Excel.Global
End Module
