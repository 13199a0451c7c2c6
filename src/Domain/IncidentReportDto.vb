Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>One incident's head-of-department mapping, as SaveHODMapping collects it.</summary>
    Public Class IncidentReportDto
        Public Property IRC_SLNO As String
        Public Property IRC_CONCERNEDHOD As String
    End Class
End Namespace
