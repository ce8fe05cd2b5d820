''' <summary>
''' Fills two labels through write-only properties: Citacka shows moddennypraccas.nazovcit's result
''' only for positive values and leaves lblCitacka unchanged otherwise, while Viewtext puts its text
''' into lblViewpec.
''' </summary>
Friend Class frmViewpec

    Public WriteOnly Property Citacka() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then lblCitacka.Text = moddennypraccas.nazovcit(Value)
        End Set
    End Property

    Public WriteOnly Property Viewtext() As String
        Set(ByVal value As String)
            lblViewpec.Text = value
        End Set
    End Property
End Class
