''' <summary>
''' Declares XfrmPwdMedico as a public class whose body adds no members.
''' </summary>
Public Class XfrmPwdMedico

End Class
