''' <summary>
''' Declares a public class whose body contains no fields, properties or methods.
''' </summary>
Public Class Usc_Interval

End Class
