''' <summary>
''' Declares a public class with an empty body, holding no fields, methods or state.
''' </summary>
Public Class FormResources

End Class
