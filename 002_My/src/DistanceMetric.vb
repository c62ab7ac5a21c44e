''' <summary>
''' Distance used by KMedoidsClusterer.ComputeDistanceMatrix.
''' </summary>
Public Enum DistanceMetric
    Euclidean
    Manhattan
    Cosine
End Enum
