Imports System.Web.Services
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Core
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class NS_PendingList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper that every instance method here uses for date parsing, client script and error
    ''' logging; the static page methods create their own instance instead.
    ''' </summary>
    Dim _genFun As New GenFunction

    ''' <summary>
    ''' Binds an empty table with the columns the repeater template reads, so the previous rows are
    ''' cleared before Load_Incidents rebinds. If Load_Incidents later binds nothing, because of a
    ''' null table or an exception, this empty grid is what the user sees.
    ''' </summary>
    Private Sub InitializeTable()
        Dim dtTable As New DataTable
        dtTable.Columns.Add("IRC_INCIDNO") 'string
        dtTable.Columns.Add("IRD_DATE")
        dtTable.Columns.Add("IRC_REPORTHLLOCATION") 'string
        dtTable.Columns.Add("EM_CODE") 'string
        dtTable.Columns.Add("pt_no") 'string
        dtTable.Columns.Add("IRC_PERSONDETAILS") 'string
        dtTable.Columns.Add("INDSTATUS") 'string
        dtTable.Columns.Add("IRC_PERINVOLVED") 'string

        RptrPendinglist.DataSource = dtTable
        RptrPendinglist.DataBind()


    End Sub
    ''' <summary>
    ''' Reads the date range and status filter, fetches matching incidents and narrows them
    ''' according to how the page was opened: as a popup, for a given HOD, or for the current user.
    ''' </summary>
    Private Sub Load_Incidents()
        Dim IncidentReportBS As New IncidentReportBLL
        Dim Incidents As New DataTable
        Try
            Dim Fromdate, Todate As Date
            Dim Status As String = ""
            _genFun.ConvertToDate(txtReqFrom.Value, Fromdate, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtReqTo.Value, Todate, "dd/MM/yyyy")
            Status = ddlStatus.SelectedValue
            ' Equal dates pass, so from 10/03/2024 to 10/03/2024 returns one day. A reversed range
            ' shows a warning and clears the grid instead of querying.
            If Todate >= Fromdate Then
                Incidents = IncidentReportBS.GetIncidentReport("", Fromdate, Todate, Status, "", "", "", False)
                If Not Incidents Is Nothing Then
                    If Incidents.Rows.Count > 0 Then
                        ' In popup mode only incidents with no concerned HOD are shown, newest
                        ' first. Select returns a DataRow array, which the repeater binds like the
                        ' table.
                        If Request("CallFrom") = "Popup" Then
                            RptrPendinglist.DataSource = Incidents.Select("IRC_CONCERNEDHOD is null", "IRD_DATE DESC")
                        ElseIf Status = "E" And Request("HOD") <> "" Then
                            ' Apostrophes are doubled so the value stays inside the quoted filter
                            ' literal, for example O'Neil becomes O''Neil.
                            RptrPendinglist.DataSource = Incidents.Select("IRC_CONCERNEDHOD ='" & Replace(Request("HOD"), "'", "''") & "'", "IRD_DATE DESC")
                        ElseIf (Status = "H" Or Status = "C") Then
                            ' Hold and closed views show every returned row, unfiltered and in the
                            ' order the query returned them.
                            RptrPendinglist.DataSource = Incidents
                        Else
                            ' Any other status shows only incidents whose concerned HOD equals the
                            ' logged-in user's code.
                            RptrPendinglist.DataSource = Incidents.Select("IRC_CONCERNEDHOD ='" & Session("UserCode") & "'", "IRD_DATE DESC")
                        End If

                    Else
                        ' An empty result is still bound, so the grid shows no rows rather than
                        ' stale data.
                        RptrPendinglist.DataSource = Incidents
                    End If

                    RptrPendinglist.DataBind()
                End If
            Else
                RunScript("ShowError('Warning','To date must be greater than or equal to from date')")
                RptrPendinglist.DataSource = Nothing
                RptrPendinglist.DataBind()
            End If

        Catch ex As Exception

            ' Exceptions are logged and swallowed, leaving the repeater with whatever was last
            ' bound.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' ScriptManager ignores a second block registered with the same type and key. Building the key
    ''' from the current second plus a random number keeps several calls in one request from
    ''' dropping each other. The addScriptTag flag only wraps the code in a jQuery ready handler.
    ''' The final True passed below is what adds the script tags.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)

    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If Not IsPostBack Then
                Dim gn As New GenFunction
                gn.CheckSession()
                ' The default range covers the last five days. Invariant culture keeps the
                ' dd/MM/yyyy text in the form Load_Incidents parses back.
                txtReqFrom.Value = Date.Now.AddDays(-5).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                txtReqTo.Value = Date.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' The PageStatus query value picks the status. Anything other than E or H,
                ' including no value, falls back to C.
                If Request("PageStatus") = "E" Then
                    ddlStatus.SelectedValue = "E"
                ElseIf Request("PageStatus") = "H" Then
                    ddlStatus.SelectedValue = "H"

                Else
                    ddlStatus.SelectedValue = "C"
                End If
                ' The status must be set before Load_Incidents runs, because that method reads
                ' ddlStatus.
                InitializeTable()
                Load_Incidents()
                ' Popup mode swaps the status filter for the save and view-hold buttons. Otherwise
                ' the reason panel is hidden on the client.
                If Request("CallFrom") = "Popup" Then
                    lblStatus.Visible = False
                    ddlStatus.Visible = False
                    btnSave.Visible = True
                    btnViewHold.Visible = True
                Else
                    btnSave.Visible = False
                    btnViewHold.Visible = False
                    _genFun.RunScript(Me, "$('#divReason').hide();", True)
                End If


            End If

        Catch ex As Exception
            Dim gn As New GenFunction
            gn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Reloads using the dates and status currently entered.
    ''' </summary>
    Protected Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        InitializeTable()
        Load_Incidents()
    End Sub

    ''' <summary>
    ''' Fills each data row's involved-parties label, its incident-type list and, in popup mode, its
    ''' HOD dropdown. It also hides the popup-only columns for other callers.
    ''' </summary>
    Protected Sub RptrPendinglist_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptrPendinglist.ItemDataBound
        Try

            Dim IncidentReportBS As New IncidentReportBLL
            Dim dtRecords As New DataTable
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                Dim Incident As New DataTable
                Dim BS As New IncidentReportBLL
                Dim IncidentId As String
                Dim Reportedfor As String = ""
                IncidentId = CType(e.Item.FindControl("hidIncidentSlnoNo"), HtmlInputHidden).Value
                ' Each non-empty hidden field adds a label in a fixed order. For example, patient
                ' and other set with no employee gives "Patient,Other".
                If CType(e.Item.FindControl("hidpatientNo"), HtmlInputHidden).Value <> "" Then Reportedfor = "Patient"
                If CType(e.Item.FindControl("hidEmpNo"), HtmlInputHidden).Value <> "" Then
                    If Reportedfor <> "" Then Reportedfor = Reportedfor & ",Employee" Else Reportedfor = "Employee"

                End If
                If CType(e.Item.FindControl("hidOther"), HtmlInputHidden).Value <> "" Then
                    If Reportedfor <> "" Then Reportedfor = Reportedfor & ",Other" Else Reportedfor = "Other"
                End If
                CType(e.Item.FindControl("lblInvolved"), Label).Text = Reportedfor
                ' Fetches this incident's type rows and joins their non-null IDC_DESC values with
                ' commas. For example, rows Fall, null, Burn give "Fall,Burn".
                Incident = BS.LoadIncidents("", "", IncidentId)
                If Not Incident Is Nothing Then
                    If Incident.Rows.Count > 0 Then
                        Dim Incidenttypes As String = ""
                        For Each dr As DataRow In Incident.Rows
                            If Not IsDBNull(dr("IDC_DESC")) Then
                                If Not Incidenttypes = "" Then
                                    Incidenttypes = Incidenttypes & "," & dr("IDC_DESC")
                                Else
                                    Incidenttypes = dr("IDC_DESC")
                                End If
                            End If

                        Next
                        CType(e.Item.FindControl("lblIncidentTypes"), Label).Text = Incidenttypes
                    End If
                End If
                If Request("CallFrom") = "Popup" Then
                    ' The HOD list is fetched again for every row. A placeholder row is inserted
                    ' at index 0, and its values are set by column position, so they must match
                    ' the returned table's column order and types. Its empty value lets
                    ' SaveHODMapping skip rows left on the placeholder.
                    dtRecords = IncidentReportBS.GetHODList()
                    Dim drow As DataRow = dtRecords.NewRow()
                    drow(0) = ""
                    drow(1) = "Select"
                    drow(2) = ""
                    drow(3) = ""
                    drow(4) = ""
                    drow(5) = 0
                    drow(6) = ""
                    drow(7) = ""
                    drow(8) = ""
                    dtRecords.Rows.InsertAt(drow, 0)


                    Dim ddlhodmap As DropDownList = CType(e.Item.FindControl("ddlHOD"), DropDownList)
                    ddlhodmap.DataTextField = "EMC_NAME"
                    ddlhodmap.DataValueField = "EM_CODE"
                    ddlhodmap.DataSource = dtRecords
                    ddlhodmap.DataBind()
                    ' Rows with hold status H get a disabled dropdown. SaveHODMapping also skips
                    ' them.
                    If CType(e.Item.FindControl("hidHoldStatus"), HtmlInputHidden).Value = "H" Then ddlhodmap.Enabled = False
                Else
                    ' Outside popup mode the per-row cancel, HOD and hold controls are hidden with
                    ' CSS rather than removed, matching the header cells hidden below so the
                    ' columns stay aligned.
                    CType(e.Item.FindControl("btnCancel"), HtmlInputButton).Attributes.Add("style", "display:none")
                    CType(e.Item.FindControl("ddlHOD"), DropDownList).Attributes.Add("style", "display:none")
                    CType(e.Item.FindControl("btnHold"), HtmlInputButton).Attributes.Add("style", "display:none")
                End If

            End If
            ' Header items carry no data, so they are handled separately from data rows.
            If e.Item.ItemType = ListItemType.Header Then
                If Request("CallFrom") <> "Popup" Then
                    CType(e.Item.FindControl("thCancel"), HtmlTableCell).Attributes.Add("style", "display:none")
                    CType(e.Item.FindControl("thHOD"), HtmlTableCell).Attributes.Add("style", "display:none")
                    CType(e.Item.FindControl("thHold"), HtmlTableCell).Attributes.Add("style", "display:none")


                End If
            End If
        Catch ex As Exception
            Dim gn As New GenFunction
            gn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Saving only runs when the repeater has rows.
    ''' </summary>
    Protected Sub btnSave_ServerClick(sender As Object, e As EventArgs) Handles btnSave.ServerClick
        If RptrPendinglist.Items.Count > 0 Then

            SaveHODMapping()
        End If
    End Sub
    ''' <summary>
    ''' Collects every row that has a real HOD selected and is not on hold, sends them to MapHOD as
    ''' one list, then reloads. The selections are read from controls restored on postback, which
    ''' works because Page_Load binds only on the first request.
    ''' </summary>
    Private Sub SaveHODMapping()
        Dim IncidentReportBS As New IncidentReportBLL
        Dim Incident As New IncidentReportDto
        Dim Incidentlist As New List(Of IncidentReportDto)
        Try
            If RptrPendinglist.Items.Count > 0 Then
                Dim rptHod As Repeater = Me.RptrPendinglist
                For i As Integer = 0 To RptrPendinglist.Items.Count - 1

                    If CType(rptHod.Items(i).FindControl("ddlHOD"), DropDownList).SelectedValue <> "" And CType(rptHod.Items(i).FindControl("hidHoldStatus"), HtmlInputHidden).Value <> "H" Then
                        Incident = New IncidentReportDto
                        Incident.IRC_SLNO = CType(rptHod.Items(i).FindControl("hidIncidentSlnoNo"), HtmlInputHidden).Value
                        Incident.IRC_CONCERNEDHOD = CType(rptHod.Items(i).FindControl("ddlHOD"), DropDownList).SelectedValue
                        Incidentlist.Add(Incident)
                    End If
                Next
                ' If no rows qualify, the user is warned. Every branch reloads, so rows that
                ' received an HOD drop out of the popup view.
                If Incidentlist.Count > 0 Then
                    If IncidentReportBS.MapHOD(Incidentlist) Then
                        RunScript("ShowSuccess();", True)
                        Load_Incidents()
                    Else
                        RunScript("ShowError('Warning','HOD mapping failed')", True)
                        Load_Incidents()
                    End If
                Else
                    RunScript("ShowError('Warning','No data for save')", True)
                    Load_Incidents()
                End If

            End If
        Catch ex As Exception

            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Page method called from client script. It returns "T" on success and "F" when there is no
    ''' session user, the cancel fails or anything throws. A missing IrcSlno or Reason key raises
    ''' KeyNotFoundException, which is caught here.
    ''' </summary>
    <WebMethod(EnableSession:=True)>
    Public Shared Function CancelIncident(ByVal paramData As Dictionary(Of String, String)) As String
        Dim IncidentReportBS As New IncidentReportBLL
        Try
            If Convert.ToString(HttpContext.Current.Session("UserCode")) = "" Then Return "F"
            If IncidentReportBS.cancelIncident(paramData("IrcSlno"), paramData("Reason")) Then
                Return "T"
            Else
                Return "F"
            End If
        Catch ex As Exception
            Dim gn As New GenFunction
            gn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "F"
        End Try

    End Function
    ''' <summary>
    ''' Page method with the same contract as CancelIncident. The Status value is passed through
    ''' unchanged to set or clear the hold.
    ''' </summary>
    <WebMethod(EnableSession:=True)>
    Public Shared Function HoldIncident(ByVal paramData As Dictionary(Of String, String)) As String
        Dim IncidentReportBS As New IncidentReportBLL
        Try
            If Convert.ToString(HttpContext.Current.Session("UserCode")) = "" Then Return "F"
            If IncidentReportBS.HoldIncident(paramData("IrcSlno"), paramData("Status")) Then
                Return "T"
            Else
                Return "F"
            End If
        Catch ex As Exception
            Dim gn As New GenFunction
            gn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "F"
        End Try


    End Function

    ''' <summary>
    ''' Lists incidents for the current status with no date range and the final flag set, and binds
    ''' the result directly. It skips the range check and the HOD filtering that Load_Incidents
    ''' applies.
    ''' </summary>
    Protected Sub btnViewHold_Click(sender As Object, e As EventArgs) Handles btnViewHold.Click
        Dim IncidentReportBS As New IncidentReportBLL
        Dim Incidents As New DataTable
        Dim Status As String = ""
        Try
            Status = ddlStatus.SelectedValue
            ' In Visual Basic, Nothing passed for a Date parameter arrives as Date.MinValue.
            Incidents = IncidentReportBS.GetIncidentReport("", Nothing, Nothing, Status, "", "", "", True)
            RptrPendinglist.DataSource = Incidents
            RptrPendinglist.DataBind()

        Catch ex As Exception

            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
