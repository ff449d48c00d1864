''' <summary>
''' The Docfa side of the suite (called Module1 by its callers), and MappeTXT: the list of
''' geo-referenced sheets that Planimetrie2DXF merges into one DXF, a CRLF-ended row each,
''' "6|INQUADRAMENTO|top Y|left X|pixel size|PNG path|" (as OK_GeoVisualizza hands it over).
''' </summary>
Public Module Module1
    Public MappeTXT As String
End Module
