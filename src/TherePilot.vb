''' <summary>
''' Pilot position, relative position and orientation read from the layout's Pilot element.
''' </summary>
Public Class TherePilot
    Public PosX As Double
    Public PosY As Double
    Public PosZ As Double
    Public Hdg As Double
    Public Pitch As Double
    Public relPosX As Double
    Public relPosY As Double
    Public relPosZ As Double
End Class
