' Declares two private module-level Single fields, both starting at zero.
Partial Friend Module ReportExporter2
    Dim ScaleDivisor As Single = 0 : Dim RateFactor As Single = 0
End Module
