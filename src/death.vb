''' <summary>
''' Declares an empty public class with no members, so it adds no behavior.
''' </summary>
Public Class death

End Class
