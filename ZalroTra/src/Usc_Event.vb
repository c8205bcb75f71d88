''' <summary>
''' Declares a public class whose body is empty, adding no members.
''' </summary>
Public Class Usc_Event

End Class
