''' <summary>
''' Declares a public class; this declaration adds no members.
''' </summary>
Public Class txtMyDate

End Class
