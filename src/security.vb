' The licence class. No licence can be had or made for this build, so checkLicence always
' answers "Eval" and there is no licensee: the program always runs in the evaluation mode that
' Form1_Load sets up.
Public Class security

    Public Function checkLicence() As String
        Return "Eval"
    End Function

    Public Function getUsername() As String
        Return ""
    End Function

    Public Function getCompany() As String
        Return ""
    End Function

End Class
