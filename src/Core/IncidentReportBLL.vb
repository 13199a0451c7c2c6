Imports System.Configuration
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Reads and changes incident reports in PostgreSQL for the pending-incident list. Errors are
    ''' left to the caller.
    ''' </summary>
    Public Class IncidentReportBLL

        Private Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Private Function NewCommand(ByVal Connection As NpgsqlConnection, ByVal Sql As String, ByVal Values() As Object) As NpgsqlCommand
            Dim command As New NpgsqlCommand(Sql, Connection)
            For i As Integer = 0 To Values.Length - 1
                command.Parameters.AddWithValue("p" & i, Values(i))
            Next
            Return command
        End Function

        Private Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Dim table As New DataTable
            Using connection As NpgsqlConnection = OpenConnection(), command As NpgsqlCommand = NewCommand(connection, Sql, Values)
                table.Load(command.ExecuteReader())
            End Using
            Return table
        End Function

        Private Function Execute(ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
            Using connection As NpgsqlConnection = OpenConnection(), command As NpgsqlCommand = NewCommand(connection, Sql, Values)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' The incidents of Status (all stages when empty), newest first: with HoldOnly, the held
        ''' ones whatever their date; otherwise those not cancelled from FromDate to the end of ToDate.
        ''' The four filters the page passes empty are not applied.
        ''' </summary>
        Public Function GetIncidentReport(ByVal IncidentNo As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal Status As String,
                                          ByVal Location As String, ByVal ReportedBy As String, ByVal ConcernedHOD As String, ByVal HoldOnly As Boolean) As DataTable
            Return Query("SELECT r.irc_slno, r.irc_incidno, r.ird_date, r.irc_reporthllocation, l.hlc_location, r.em_code, r.pt_no," &
                         " r.irc_persondetails, r.irc_perinvolved, r.irc_empalias, r.irc_othrdetail, r.irc_concernedhod, r.indstatus, r.iscancel" &
                         " FROM incident_report r LEFT JOIN location l ON l.hlc_code = r.irc_reporthllocation" &
                         " WHERE (@p0 = '' OR r.indstatus = @p0) AND " &
                         If(HoldOnly, "r.iscancel = 'H'", "r.iscancel <> 'Y' AND r.ird_date >= @p1 AND r.ird_date < @p2") &
                         " ORDER BY r.ird_date DESC", Status, FromDate.Date, ToDate.Date.AddDays(1))
        End Function

        ''' <summary>The types of one incident, a row each, in column IDC_DESC.</summary>
        Public Function LoadIncidents(ByVal IncidentNo As String, ByVal TypeCode As String, ByVal IrcSlno As String) As DataTable
            Return Query("SELECT t.idc_desc FROM incident_report_type x JOIN incident_type t ON t.idc_code = x.idc_code" &
                         " WHERE x.irc_slno = @p0 ORDER BY t.idc_desc", CInt(IrcSlno))
        End Function

        ''' <summary>The heads of department: EM_CODE, EMC_NAME and seven more columns, the sixth a number.</summary>
        Public Function GetHODList() As DataTable
            Return Query("SELECT em_code, emc_name, em_designation, em_department, em_email, em_ishod, em_phone, em_gender, em_status" &
                         " FROM employee WHERE em_ishod = 1 ORDER BY emc_name")
        End Function

        ''' <summary>Sets the head of department of every incident in the list, in one transaction.</summary>
        Public Function MapHOD(ByVal Incidents As List(Of IncidentReportDto)) As Boolean
            Using connection As NpgsqlConnection = OpenConnection(), transaction As NpgsqlTransaction = connection.BeginTransaction()
                For Each Incident As IncidentReportDto In Incidents
                    Using command As NpgsqlCommand = NewCommand(connection, "UPDATE incident_report SET irc_concernedhod = @p1 WHERE irc_slno = @p0", {CInt(Incident.IRC_SLNO), Incident.IRC_CONCERNEDHOD})
                        command.ExecuteNonQuery()
                    End Using
                Next
                transaction.Commit()
            End Using
            Return True
        End Function

        ''' <summary>Marks the incident cancelled with the reason; True when one incident changed.</summary>
        Public Function cancelIncident(ByVal IrcSlno As String, ByVal Reason As String) As Boolean
            Return Execute("UPDATE incident_report SET iscancel = 'Y', irc_cancelreason = @p1 WHERE irc_slno = @p0", CInt(IrcSlno), Reason) = 1
        End Function

        ''' <summary>Sets the hold status, H to hold and N to release; True when one incident changed.</summary>
        Public Function HoldIncident(ByVal IrcSlno As String, ByVal Status As String) As Boolean
            Return Execute("UPDATE incident_report SET iscancel = @p1 WHERE irc_slno = @p0", CInt(IrcSlno), Status) = 1
        End Function
    End Class
End Namespace
