''' <summary>
''' The Sammon mapping of GalleFen.SammonBis under the name its map callers use: it takes row
''' vectors through Vectors, Coordinates or LoadDistances, the caller runs Iterate or TrainStep as
''' many times as it wants, and reads the points back with GetCoordinates, Vectors() or
''' Coordinates().
''' </summary>
Public Class ChartOptions
    Inherits GalleFen.SammonBis

    ''' <summary>
    ''' magicFactorPercent is the share of each Newton step taken (10 takes a tenth);
    ''' startSpreadPercent sizes the random start layout against the mean target distance.
    ''' </summary>
    Public Sub New(ByVal magicFactorPercent As Double, ByVal dimensionCount As Integer, ByVal startSpreadPercent As Double)
        MyBase.New(magicFactorPercent, dimensionCount, startSpreadPercent)
    End Sub

End Class
