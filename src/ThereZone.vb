''' <summary>
''' Zone values from the layout's Zone element. isRaceZone is set when KitType contains "race".
''' </summary>
Public Class ThereZone
    Public Doid As String
    Public Name As String
    Public Location As String
    Public KitType As String
    Public KitScript As String
    Public Hdg As Double
    Public Pitch As Double
    Public CatalogImageURL As String
    Public isRaceZone As Boolean
End Class
