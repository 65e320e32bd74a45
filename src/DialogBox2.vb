''' <summary>
''' Declares the public class DialogBox2, whose body here defines no members.
''' </summary>
Public Class DialogBox2

End Class
