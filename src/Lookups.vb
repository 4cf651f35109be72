''' <summary>
''' Holds nine shared string-to-integer dictionaries at class level, so every caller in the assembly
''' reads and writes the same maps; each field stays Nothing until some code assigns it a
''' dictionary.
''' </summary>
Friend Class Lookups
    Friend Shared ValueMapOne As Dictionary(Of String, Integer)
    Friend Shared ValueMapTwo As Dictionary(Of String, Integer)
    Friend Shared ValueMapThree As Dictionary(Of String, Integer)
    Friend Shared ValueMapFour As Dictionary(Of String, Integer)
    Friend Shared ValueMapFive As Dictionary(Of String, Integer)
    Friend Shared ValueMapSix As Dictionary(Of String, Integer)
    Friend Shared ValueMapSeven As Dictionary(Of String, Integer)
    Friend Shared ValueMapEight As Dictionary(Of String, Integer)
    Friend Shared ValueMapNine As Dictionary(Of String, Integer)
End Class
