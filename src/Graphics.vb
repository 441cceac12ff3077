''' <summary>
''' Declares the public class Graphics; this declaration defines no members.
''' </summary>
Public Class Graphics

End Class
