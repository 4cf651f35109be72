''' <summary>
''' Office版本
''' </summary>
Public Enum OfficeVersion
    ''' <summary>
    ''' Zero value, so an unassigned OfficeVersion variable or field reads as None.
    ''' </summary>
    None = 0
    ''' <summary>
    ''' Office 11
    ''' </summary>
    Office2003 = 1
    ''' <summary>
    ''' Office 12
    ''' </summary>
    Office2007 = 2
    ''' <summary>
    ''' Office 14
    ''' </summary>
    Office2010 = 3
    ''' <summary>
    ''' Office 15
    ''' </summary>
    Office2013 = 4
    VNext = 5
    VNext2 = 6
End Enum
