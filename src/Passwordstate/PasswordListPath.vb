Namespace Passwordstate

    ''' <summary>
    ''' The page declares a list of these while it collects list ids, but never fills it, so the
    ''' type needs no members.
    ''' </summary>
    Public Class PasswordListPath
    End Class

End Namespace
