''' <summary>
''' Ein Versuchsergebnis: Hauptspannungen und Porenwasserdruck in kN/m².
''' </summary>
Public Class Data

    ''' <summary>
    ''' Hauptspannung (groß) in kN/m²
    ''' </summary>
    Public Property Sig1 As Single

    ''' <summary>
    ''' Hauptspannungskomponente (klein) in kN/m²
    ''' </summary>
    Public Property Sig23 As Single

    ''' <summary>
    ''' Porenwasserdruck in kN/m²
    ''' </summary>
    Public Property u As Single

End Class
