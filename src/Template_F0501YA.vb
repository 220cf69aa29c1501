''' <summary>
''' Declares an empty public class with no fields, methods or behavior.
''' </summary>
Public Class Template_F0501YA
End Class
