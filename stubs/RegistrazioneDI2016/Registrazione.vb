' Stand-in for the program's registration (licence) component, which is not available here.
' It never finds a registration: the licence checks of the program (VersioneMultiaziendale,
' VersioneDemo) stay in force and answer as for an unregistered copy.
Public Class Registrazione

    Public Shared Function ProgrammaRegistrato() As Boolean
        Return False
    End Function

End Class
