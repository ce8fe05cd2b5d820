' Stand-in for Microsoft's Hierarchical FlexGrid ActiveX control (AxMSHierarchicalFlexGridLib.AxMSHFlexGrid) – only the
' members Dochádzkomer calls: the FlexGrid stand-in plus the back colour of the current cell.
Imports System.Drawing

Namespace AxMSHierarchicalFlexGridLib

    Public Class AxMSHFlexGrid
        Inherits AxMSFlexGridLib.AxMSFlexGrid

        Public Property CellBackColor As Color
            Get
                Return CurrentCellBackColor
            End Get
            Set(ByVal value As Color)
                CurrentCellBackColor = value
            End Set
        End Property

    End Class

End Namespace
