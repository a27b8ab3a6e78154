' Adds AxialForceEnum, a nested two-value enum, to the partial class clsCrossSectionTemp.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Fidesc4.clsCrossSection
Imports Fidesc4.clsContainer

Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric

#Region "Enums"

    Enum AxialForceEnum
        ''' <summary>
        ''' The values are set explicitly, so integer conversions of each member stay fixed.
        ''' </summary>
        Tension = 0
        Compression = 1
    End Enum

#End Region 'Enums

End Class
