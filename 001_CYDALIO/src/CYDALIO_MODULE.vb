Option Strict Off
Option Explicit On

Module CYDALIO_MODULE


    ''' <summary>
    ''' Holds Nothing until first assigned; stored as text, never validated as a date.
    ''' </summary>
    Public UserDate As String

End Module
