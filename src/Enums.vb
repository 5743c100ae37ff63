''' <summary>
''' The kind of file a transfer reads from (F120_Post1).
''' </summary>
Public Enum DBase
    Access
    Excel
End Enum

''' <summary>
''' The transfer screen that was left last, so the next one knows how to fill itself.
''' </summary>
Public Enum EF120
    Frm120
    Frm121
    Frm122
End Enum

''' <summary>
''' How a transferred value is treated: as a date, a number or text.
''' </summary>
Public Enum EF122
    FvDate
    FvNumric
    FvText
End Enum
