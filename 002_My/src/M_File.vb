''' <summary>
''' Markers of the corpus file at AppUtilities.FilterText.
''' </summary>
Friend Module M_File

    ''' <summary>
    ''' The line that opens the records of the corpus file; the records follow four lines further
    ''' on. It is the same marker ReportExporter2.RunClustering looks for in that file.
    ''' </summary>
    Public ReadOnly Property FNr_Y As String
        Get
            Return EnvironmentProbe.DecodeString(-353933164)
        End Get
    End Property

End Module
