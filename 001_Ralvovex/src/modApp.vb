' Holds a start date and an end date as two public fields.
Option Explicit On
Option Strict On

Module modApp
    Public Class clsDateRange
        Public dtStart As Date
        Public dtEnd As Date
    End Class

End Module
