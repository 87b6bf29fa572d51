Imports System.Text
Imports System.Web
Imports System.Web.Services
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain


Public Partial Class Physiotherapy_PhysiotherapyRequests
    Inherits System.Web.UI.Page
#Region "Controls"
    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As System.Web.UI.UpdateProgress
    Protected WithEvents Span1 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DrpType As System.Web.UI.WebControls.DropDownList
    Protected WithEvents Span2 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtPtName As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span7 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtPtNo As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span6 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtFdate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span4 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtTdate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span5 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtDoctor As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents DrpPhyDoctor As System.Web.UI.WebControls.DropDownList
    Protected WithEvents btnSearch As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnClear As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hdnSearchMode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidHeight As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents UpdatePanel1 As System.Web.UI.UpdatePanel
    Protected WithEvents AppSearch As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents grdPendingList As System.Web.UI.WebControls.GridView
    Protected WithEvents hidUserright As System.Web.UI.WebControls.HiddenField
    Protected WithEvents updTable As System.Web.UI.UpdatePanel
    Protected WithEvents SearchListDiv As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

#End Region
#Region "Properties"

    ''' <summary>
    ''' Shadows the base Profile property so pages get the current context's profile typed as
    ''' DefaultProfile, saving a cast at each use.
    ''' </summary>
    Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Shadows ApplicationInstance to return the running application object typed as
    ''' ASP.global_asax rather than the base HttpApplication.
    ''' </summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The session check runs on every request, postbacks included. Only the first load fills the
    ''' physiotherapist list, sets the default date window and runs an initial search, so the grid
    ''' opens already showing requests in that window.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objGenFun As New GenFunction
        objGenFun.CheckSession()

        If Not Page.IsPostBack Then
            FillDropDown()
            ' The default range is today through seven days on, written as dd/MM/yyyy in invariant
            ' culture. SearchRequest parses the boxes back with that same pattern, so the two
            ' formats must change together.
            txtFdate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtTdate.Value = DateTime.Now.AddDays(7).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            SearchRequest()
            Me.DrpType.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Page web method for client-side doctor lookup. It reads the hospital code from session and
    ''' filters doctors by the posted sFilter value. It returns an HTML list of links, each calling
    ''' the client function InsertDoctor with the doctor's name and code. The part of each name that
    ''' matches the filter is highlighted. Errors are logged with the method name and request URL.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadAjax(ByVal paramData As Dictionary(Of String, String)) As String
        Dim objPBll As New PhysioBLL
        Dim Dt As New DataTable
        Dim sbuilder As New StringBuilder
        sbuilder.Append("")
        Try
            Dt = objPBll.GetDoctors(CType(HttpContext.Current.Session("HoCode"), String), paramData("sFilter"))
            ' The list tags are written only when rows exist, so a filter with no matches returns
            ' an empty string rather than an empty list.
            If Dt.Rows.Count > 0 Then
                sbuilder.AppendLine("<Ul>")
            End If
            For Each dr As DataRow In Dt.Rows
                ' Name and code sit inside a JavaScript string inside an href attribute, so they
                ' go through ScriptArgument. The visible link text goes through HighlightFilter,
                ' which HTML-encodes it.
                sbuilder.AppendLine("<li><a href=""javascript:InsertDoctor('" + ScriptArgument(dr("DOC_NAME").ToString()) + "','" & ScriptArgument(dr("DO_CODE").ToString()) & "');"">" & HighlightFilter(dr("DOC_NAME").ToString(), paramData("sFilter").ToString()) & "</a></li>")
            Next
            If Dt.Rows.Count > 0 Then
                sbuilder.AppendLine("</Ul>")
            End If
            Return sbuilder.ToString()

        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

            Return 0
        End Try
    End Function

    Private Shared Function ScriptArgument(ByVal value As String) As String
        Return HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(value).Replace("%", "\u0025"))
    End Function

    ''' <summary>
    ''' Wraps every case-insensitive occurrence of filter in a red span and HTML-encodes all text.
    ''' Regex.Escape makes characters such as . or ( match literally. last marks where the previous
    ''' match ended, so each step appends the untouched gap and then the match. Matches never
    ''' overlap, so the gap length is never negative. Example: text "SMITH" with filter "mi" gives
    ''' "S", a span holding "MI", then "TH". An empty filter matches at every position, which leaves
    ''' the text whole but adds empty spans.
    ''' </summary>
    Private Shared Function HighlightFilter(ByVal text As String, ByVal filter As String) As String
        Dim result As New StringBuilder
        Dim last As Integer = 0
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(text, System.Text.RegularExpressions.Regex.Escape(filter), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            result.Append(HttpUtility.HtmlEncode(text.Substring(last, m.Index - last)))
            result.Append("<span style='color:red'>").Append(HttpUtility.HtmlEncode(m.Value)).Append("</span>")
            last = m.Index + m.Length
        Next
        result.Append(HttpUtility.HtmlEncode(text.Substring(last)))
        Return result.ToString()
    End Function

    ''' <summary>
    ''' Binds physiotherapists for the session's hospital, showing names and posting codes. The
    ''' inserted "--Select--" item with value "0" at index 0 is what SearchRequest's SelectedIndex
    ''' &gt; 0 test and btnClear's reset rely on.
    ''' </summary>
    Private Sub FillDropDown()
        Dim objPBll As New PhysioBLL
        Dim Dt As New DataTable
        Dt = objPBll.GetDoctorsForPhysio(Session("HoCode"))
        Me.DrpPhyDoctor.DataSource = Dt
        Me.DrpPhyDoctor.DataTextField = "DOC_NAME"
        Me.DrpPhyDoctor.DataValueField = "DO_CODE"
        Me.DrpPhyDoctor.DataBind()
        Me.DrpPhyDoctor.Items.Insert(0, New ListItem("--Select--", "0"))
    End Sub

    Protected Sub btnSearch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.ServerClick
        SearchRequest()
    End Sub

    ''' <summary>
    ''' Builds two SQL fragments from the form: criteriaQuery, a run of " AND ..." clauses, and
    ''' dateQuery, a BETWEEN clause on procedure date. Both go to SearchPhysioRequests. A date
    ''' validation problem shows a message and moves focus, but the search still runs on the
    ''' remaining criteria without a date clause. The rows are then grouped into header and detail
    ''' lines and bound to the grid.
    ''' </summary>
    Private Sub SearchRequest()
        Dim dt As New DataTable
        Dim criteriaQuery As String
        Dim dateQuery As String
        Dim objPBAL As New PhysioBLL
        criteriaQuery = ""
        dateQuery = ""
        Dim objGenFx As New GenFunction

        Try
            If Me.DrpType.SelectedValue = "I" Then
                criteriaQuery += "  AND PHYSIOTHERAPY.PAT_TYPE = 'I' "
            ElseIf Me.DrpType.SelectedValue = "O" Then
                criteriaQuery += "  AND PHYSIOTHERAPY.PAT_TYPE = 'O' "
            End If

            If Me.txtPtName.Value.Trim.Length > 0 Then
                ' Name filters are trimmed, upper-cased and have single quotes doubled to fit a
                ' quoted SQL literal. The surrounding % signs make the filter a contains match.
                criteriaQuery += "  and PATIENT.PTC_PTNAME like '%" + Me.txtPtName.Value.Trim.ToUpper.Replace("'", "''") + "%' "
            End If

            If Me.txtPtNo.Value.Trim.Length > 0 Then
                Dim objPatientBll As New PatientBLL
                ' The patient number is normalised by PatientNumberConvert and written back to the
                ' box, so the user sees the form that was searched.
                Me.txtPtNo.Value = objPatientBll.PatientNumberConvert(Me.txtPtNo.Value.Trim())
                criteriaQuery += "  and PHYSIOTHERAPY.PT_NO = '" + Me.txtPtNo.Value.Trim.ToUpper.Replace("'", "''") + "' "
            End If
            Dim fromDate As DateTime
            Dim toDate As DateTime
            If Me.txtFdate.Value.Trim.Length > 0 And Me.txtTdate.Value.Trim.Length > 0 Then
                If objGenFx.ConvertToDate(Me.txtFdate.Value.Trim, fromDate, "dd/MM/yyyy") = True AndAlso objGenFx.ConvertToDate(Me.txtTdate.Value.Trim, toDate, "dd/MM/yyyy") = True Then

                    ' The test is strict. If both dates are the same day, the warning shows and no
                    ' date clause is added, so the search runs across all dates.
                    If fromDate < toDate Then

                        ' The clause is rebuilt from the parsed DateTime values, not the raw text,
                        ' so To_Date always receives canonical dd/MM/yyyy strings.
                        dateQuery += " Physiotherapy_Procedure.Phy_Date Between To_Date('" + fromDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "','dd/MM/yyyy') And To_Date('" + toDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "','dd/MM/yyyy') "
                    Else
                        objGenFx.RunScript(Me, "ShowError('Warning','From date should be less than to date ')", False)
                        Me.txtFdate.Focus()

                    End If

                Else


                    ' Parses again only to find out which box failed. From date is checked first,
                    ' so when both are bad only its error shows.
                    If objGenFx.ConvertToDate(Me.txtFdate.Value.Trim, fromDate, "dd/MM/yyyy") = False Then
                        objGenFx.RunScript(Me, "ShowError('Error','Invalid From Date');", False)

                        Me.txtFdate.Focus()
                    ElseIf objGenFx.ConvertToDate(Me.txtTdate.Value.Trim, toDate, "dd/MM/yyyy") = False Then
                        objGenFx.RunScript(Me, "ShowError('Error','Invalid To Date');", False)

                        Me.txtTdate.Focus()
                    End If


                End If
            ElseIf Me.txtFdate.Value.Trim.Length > 0 And Me.txtTdate.Value.Trim.Length <= 0 Then
                objGenFx.RunScript(Me, "ShowError('Warning','Must enter to date');", False)

                Me.txtTdate.Focus()
            ElseIf Me.txtFdate.Value.Trim.Length <= 0 And Me.txtTdate.Value.Trim.Length > 0 Then
                objGenFx.RunScript(Me, "ShowError('Warning','Must enter from date');", False)

                Me.txtFdate.Focus()
            End If

            If Me.txtDoctor.Value.Trim.Length > 0 Then
                criteriaQuery += " and  DOCTOR.DOC_NAME like '%" + Me.txtDoctor.Value.Trim.ToUpper.Replace("'", "''") + "%' "
            End If

            ' Index 0 is the placeholder, so a physiotherapist filter applies only when a real
            ' entry is chosen.
            If Me.DrpPhyDoctor.SelectedIndex > 0 Then
                criteriaQuery += " and  PHYSIOTHERAPY.PHYSIO_DOCODE = '" + Me.DrpPhyDoctor.SelectedValue.Trim.Replace("'", "''") + "' "
            End If
            ' With no filter at all, dt stays the empty table created above. Flow therefore also
            ' reaches the else branch below, which binds an empty grid and shows "No requests
            ' found".
            If criteriaQuery.Trim().Length > 0 Or dateQuery.Length > 0 Then

                dt = objPBAL.SearchPhysioRequests(criteriaQuery, dateQuery)
            Else
                objGenFx.RunScript(Me, "ShowError('Warning','Please select any searching criteria');", False)

                Me.txtPtNo.Focus()
            End If

            If dt.Rows.Count > 0 Then

                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' Groups consecutive rows that share PT_NO and DO_CODE. The first row of
                        ' each run is copied into NewDt flagged Duplicate Y with the next serial
                        ' number. Every original row ends up flagged N with Slno 0. After the
                        ' merge, dt holds one Y header per run alongside all the N detail rows.
                        dt.Columns.Add("Duplicate")
                        dt.Columns.Add("Slno")
                        Dim cptno As String = ""
                        Dim cDoCode As String = ""
                        Dim cnt1 As Integer = 0
                        Dim slno As Integer = 1
                        Dim newrow As DataRow

                        Dim NewDt As DataTable
                        NewDt = dt.Clone
                        newrow = NewDt.NewRow
                        For Each col As DataColumn In dt.Columns
                            col.ReadOnly = False
                        Next
                        For Each drr As DataRow In dt.Rows
                            newrow = NewDt.NewRow
                            If cnt1 = 0 Then
                                drr("Duplicate") = "Y"
                                drr("slno") = slno
                                ' The copy is taken while the row still holds Y and the serial
                                ' number; only afterwards is the original reset to N and 0.
                                ' Swapping this order would make the headers indistinguishable
                                ' from the details.
                                newrow.ItemArray = drr.ItemArray
                                NewDt.Rows.Add(newrow)
                                drr("Duplicate") = "N"
                                drr("Slno") = "0"
                                slno += 1
                            ElseIf cptno <> drr("PT_NO").ToString() Or (cptno = drr("PT_NO").ToString() And cDoCode <> drr("DO_CODE").ToString()) Then
                                drr("Duplicate") = "Y"
                                drr("Slno") = slno
                                newrow.ItemArray = drr.ItemArray
                                NewDt.Rows.Add(newrow)
                                drr("Duplicate") = "N"
                                drr("Slno") = "0"
                                slno += 1
                            Else
                                drr("Duplicate") = "N"
                                drr("Slno") = "0"
                            End If

                            cptno = CType(drr("PT_NO"), String)
                            cDoCode = CType(drr("DO_CODE"), String)
                            cnt1 += 1
                        Next
                        dt.AcceptChanges()
                        dt.Merge(NewDt)
                        Dim dView As DataView = New DataView(dt)
                        Dim expr As String
                        ' Newest request date first, then requesting doctor, then patient name.
                        ' Duplicate desc puts each Y header ("Y" sorts after "N") ahead of its N
                        ' details, which share the same three keys.
                        expr = "PHY_REQDATE desc, REQDOCTOR, PTC_PTNAME,Duplicate desc"
                        dView.Sort = expr
                        Dim DtDetails As DataTable = dView.ToTable
                        ' Val reads the leading number from the hidden field. The markup's page
                        ' size is replaced only by a value greater than 1.
                        If Val(hidHeight.Value) > 1 Then grdPendingList.PageSize = Val(hidHeight.Value)
                        grdPendingList.DataSource = DtDetails
                        grdPendingList.DataBind()

                    End If

                End If
            Else
                grdPendingList.DataSource = dt
                grdPendingList.DataBind()
                objGenFx.RunScript(Me, "ShowError('Warning','No requests found');", True)

            End If
        Catch ex As Exception
            objGenFx.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

            objGenFx.RunScript(Me, "ShowError('Error','Something went wrong ');", False)


        Finally
            ' Runs on every outcome so the client date pickers are set up again after the postback
            ' redraws the page.
            objGenFx.RunScript(Me, "DatePickerDesign();", True)

        End Try
    End Sub
    ''' <summary>
    ''' The grid keeps no data between requests, so changing page reruns the full search from the
    ''' current form values and binds the new page.
    ''' </summary>
    Protected Sub grdPendingList_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdPendingList.PageIndexChanging
        Dim objGenFx As New GenFunction
        grdPendingList.PageIndex = e.NewPageIndex
        SearchRequest()
        objGenFx.RunScript(Me, "return false;", True)


    End Sub
    ''' <summary>
    ''' Returns the form to its first-load state, including the seven-day date window, but binds an
    ''' empty grid instead of searching.
    ''' </summary>
    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.ServerClick
        Dim objGenFx As New GenFunction

        Me.DrpPhyDoctor.SelectedIndex = 0
        Me.DrpType.SelectedIndex = 0
        Me.txtDoctor.Value = ""
        Me.txtPtName.Value = ""
        Me.txtPtNo.Value = ""
        Me.txtFdate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        Me.txtTdate.Value = DateTime.Now.AddDays(7).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        grdPendingList.DataSource = Nothing
        grdPendingList.DataBind()
        objGenFx.RunScript(Me, "DatePickerDesign();", True)

    End Sub

    ''' <summary>
    ''' For the Copy command, the trimmed argument is kept in Session("PhyCode"). A script then
    ''' clicks the parent window's mnuAppointments element, handing over to that screen with the
    ''' code still in session. A blank argument does nothing.
    ''' </summary>
    Protected Sub grdPendingList_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles grdPendingList.RowCommand
        Dim val As String = ""
        Dim objGenFx As New GenFunction
        objGenFx.CheckSession()

        If e.CommandName = "Copy" Then
            objGenFx.CheckSession()
            val = e.CommandArgument.ToString().Trim()

            If val.Trim.Length > 0 Then
                Session("PhyCode") = val.Trim()
                objGenFx.RunScript(Me, "window.parent.$('#mnuAppointments').click();", True)



            End If


        End If




    End Sub

    ''' <summary>
    ''' Reads each row's hidDuplicate value. Detail rows (N) clear cells 0 to 6 and show only the
    ''' last three columns. Header rows (Y) clear cells 7 to 9. The result is one summary line per
    ''' group followed by its detail lines.
    ''' </summary>
    Protected Sub grdPendingList_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdPendingList.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim hiddupli As String = CType(e.Row.FindControl("hidDuplicate"), HtmlInputHidden).Value
            If hiddupli = "N" Then
                e.Row.Cells(0).Text = ""
                e.Row.Cells(1).Text = ""
                e.Row.Cells(2).Text = ""
                e.Row.Cells(3).Text = ""
                e.Row.Cells(4).Text = ""
                e.Row.Cells(5).Text = ""
                e.Row.Cells(6).Text = ""
            Else
                e.Row.Cells(7).Text = ""
                e.Row.Cells(8).Text = ""
                e.Row.Cells(9).Text = ""


            End If


        End If
    End Sub
End Class
