' Stand-in for the ActiveX wrapper of the Microsoft FlexGrid control (AxMSFlexGridLib,
' MSFLXGRD.OCX): the same grid as MSFlexGridLib.MSFlexGrid, which holds every member the program
' calls on it.

Namespace AxMSFlexGridLib

    Public Class AxMSFlexGrid
        Inherits MSFlexGridLib.MSFlexGrid
    End Class

End Namespace
