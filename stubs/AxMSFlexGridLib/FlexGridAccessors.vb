' Stand-in for the get_X/set_X accessor calls of Microsoft's FlexGrid ActiveX wrappers (AxMSFlexGridLib,
' AxMSHierarchicalFlexGridLib): the code calls the indexed properties both as grid.X(i) and as grid.get_X(i) /
' grid.set_X(i, v); these extension methods give the second form and forward to the properties. They sit in the
' global namespace so that every file sees them without an Imports line.
Imports System.Runtime.CompilerServices
Imports AxMSFlexGridLib

<HideModuleName()>
Public Module FlexGridAccessors

    <Extension()>
    Public Function get_TextArray(ByVal grid As AxMSFlexGrid, ByVal index As Integer) As String
        Return grid.TextArray(index)
    End Function

    <Extension()>
    Public Sub set_TextArray(ByVal grid As AxMSFlexGrid, ByVal index As Integer, ByVal value As String)
        grid.TextArray(index) = value
    End Sub

    <Extension()>
    Public Function get_ColWidth(ByVal grid As AxMSFlexGrid, ByVal index As Integer) As Integer
        Return grid.ColWidth(index)
    End Function

    <Extension()>
    Public Sub set_ColWidth(ByVal grid As AxMSFlexGrid, ByVal index As Integer, ByVal value As Integer)
        grid.ColWidth(index) = value
    End Sub

    <Extension()>
    Public Function get_RowHeight(ByVal grid As AxMSFlexGrid, ByVal index As Integer) As Integer
        Return grid.RowHeight(index)
    End Function

    <Extension()>
    Public Sub set_RowHeight(ByVal grid As AxMSFlexGrid, ByVal index As Integer, ByVal value As Integer)
        grid.RowHeight(index) = value
    End Sub

    <Extension()>
    Public Function get_ColAlignment(ByVal grid As AxMSFlexGrid, ByVal index As Integer) As Short
        Return grid.ColAlignment(index)
    End Function

    <Extension()>
    Public Sub set_ColAlignment(ByVal grid As AxMSFlexGrid, ByVal index As Integer, ByVal value As Short)
        grid.ColAlignment(index) = value
    End Sub

    <Extension()>
    Public Sub set_MergeRow(ByVal grid As AxMSFlexGrid, ByVal index As Integer, ByVal value As Boolean)
        grid.MergeRow(index) = value
    End Sub

    <Extension()>
    Public Function get_ColIsVisible(ByVal grid As AxMSFlexGrid, ByVal index As Integer) As Boolean
        Return grid.ColIsVisible(index)
    End Function

End Module
