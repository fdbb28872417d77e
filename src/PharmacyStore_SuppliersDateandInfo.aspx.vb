' Lists suppliers with their days, optionally filtered by a selected day, and on request shows one
' supplier's details and manufacturers. The first load binds the list through fillGrid. Later
' postbacks come from the two buttons: btndisp re-queries using the hidden day field, and
' btnshowdet reads the hidden supplier code, queries PharmacyStoreBLL and writes generated HTML
' into divRight. Both paths share the _dt field, and both log errors through _genFun.
Imports System.Web
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain

Public Class PharmacyStore_SuppliersDateandInfo
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private _genFun As New GenFunction
    ''' <summary>
    ''' Each query overwrites this table, so it only ever holds the latest result, either the
    ''' supplier list or one supplier's details.
    ''' </summary>
    Private _dt As New DataTable
    Private _PhStoreBll As New PharmacyStoreBLL

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session check runs first on every request, postbacks included.
        _genFun.CheckSession()
        If Not Page.IsPostBack Then
            Try

                fillGrid()
            Catch ex As Exception
                ' Errors on first load are only logged here, with no message shown to the user.
                _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try

        Else
            ' On every postback, including the button clicks below, these two client functions are
            ' registered again so they run when the returned page loads.
            _genFun.RunScript(Me, "supordClick();", True)
            _genFun.RunScript(Me, "DayClick();", True)
        End If
    End Sub

    Private Sub fillGrid()
        Dim dayPattern As String = ""
        Try
            ' The trimmed value is wrapped in percent signs, so " Mon " becomes "%Mon%". An empty
            ' field passes an empty pattern.
            If hdnselday.Value <> "" Then dayPattern = dayPattern & "%" & Trim(hdnselday.Value) & "%"
            _dt = _PhStoreBll.GetSupplierListandDays(dayPattern)
            ' A null result and an empty table are handled the same way: the repeater is cleared
            ' and the info panel replaces the list.
            If IsNothing(_dt) Then
                rptList.DataSource = Nothing
                rptList.DataBind()
                divRpt.Visible = False
                infodiv.Visible = True
            Else
                If _dt.Rows.Count > 0 Then
                    rptList.DataSource = _dt
                    rptList.DataBind()
                    divRpt.Visible = True
                    infodiv.Visible = False
                Else
                    rptList.DataSource = Nothing
                    rptList.DataBind()
                    divRpt.Visible = False
                    infodiv.Visible = True
                End If
            End If
            ' The style script is skipped if an exception occurs, because the catch block runs
            ' instead.
            _genFun.RunScript(Me, "$('#divsupp').css('margin-top', '-3%');", False)
        Catch ex As Exception
            ' JavaScriptStringEncode keeps quotes in the message from breaking the single-quoted
            ' script argument.
            _genFun.RunScript(Me, "ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Re-runs the list query with whatever day is currently in hdnselday.
    ''' </summary>
    Protected Sub btndisp_ServerClick(sender As Object, e As EventArgs) Handles btndisp.ServerClick
        fillGrid()
    End Sub

    Protected Sub btnshowdet_ServerClick(sender As Object, e As EventArgs) Handles btnshowdet.ServerClick
        Dim supplierCode As String = ""
        Dim i As Integer
        Dim HtmlTxt As String = ""
        Try
            ' With an empty code nothing is queried and divRight is not rewritten.
            If hdncode.Value <> "" Then

                supplierCode = Trim(hdncode.Value)
                _dt = _PhStoreBll.GetSupplierdetandManuf(supplierCode)
                ' With no rows divRight is left unchanged. A null table would throw here, and the
                ' catch block would then show the error.
                If _dt.Rows.Count > 0 Then

                    ' Every supplier field comes from the first row.
                    HtmlTxt = "<h2>" & HttpUtility.HtmlEncode(StrConv(IIf(IsDBNull(_dt.Rows(0)("SUC_NAME")), "", _dt.Rows(0)("SUC_NAME")), VbStrConv.ProperCase)) & "</h2>"
                    HtmlTxt += "<table id='PDCTable' style='width:100%; border:none;' cellpadding='5'>"
                    HtmlTxt += "<tr>"
                    HtmlTxt += "<thead>"
                    HtmlTxt += "<td> Rank:</td><td> " & HttpUtility.HtmlEncode(Convert.ToString(IIf(IsDBNull(_dt.Rows(0)("SUN_RANK")), "", _dt.Rows(0)("SUN_RANK")))) & "</td>"
                    HtmlTxt += "</tr>"
                    HtmlTxt += "<tr>"
                    ' The two address parts are always joined by a comma, so an empty second part
                    ' renders as "Main St,".
                    HtmlTxt += "<td> Address:</td><td> " & HttpUtility.HtmlEncode(StrConv(IIf(IsDBNull(_dt.Rows(0)("SUC_ADD1")), "", _dt.Rows(0)("SUC_ADD1")), VbStrConv.ProperCase)) & "," & HttpUtility.HtmlEncode(StrConv(IIf(IsDBNull(_dt.Rows(0)("SUC_ADD2")), "", _dt.Rows(0)("SUC_ADD2")), VbStrConv.ProperCase)) & "</td>"
                    HtmlTxt += "</tr><tr>"
                    HtmlTxt += "<td> Email:</td><td> " & HttpUtility.HtmlEncode(Convert.ToString(IIf(IsDBNull(_dt.Rows(0)("SUC_EMAIL")), "", _dt.Rows(0)("SUC_EMAIL")))) & "</td>"
                    HtmlTxt += "</tr><tr>"
                    HtmlTxt += "<td> Mobile:</td><td> " & HttpUtility.HtmlEncode(Convert.ToString(IIf(IsDBNull(_dt.Rows(0)("SUC_MOBILE")), "", _dt.Rows(0)("SUC_MOBILE")))) & "</td>"
                    HtmlTxt += "</tr><tr>"
                    HtmlTxt += "<td> Contact:</td><td> " & HttpUtility.HtmlEncode(Convert.ToString(IIf(IsDBNull(_dt.Rows(0)("SUC_PERSON")), "", _dt.Rows(0)("SUC_PERSON")))) & "</td>"
                    HtmlTxt += "</tr>"
                    HtmlTxt += "</thead>"
                    HtmlTxt += "</table>"
                    HtmlTxt += "</br>"
                    HtmlTxt += "<h2>Manufactures</h2>"
                    HtmlTxt += "</thead>"
                    HtmlTxt += "<table id='PDCTable' style='width:100%; border:none;' cellpadding='5'>"
                    HtmlTxt += "<tr>"
                    HtmlTxt += "<thead>"
                    HtmlTxt += "<tr>"
                    HtmlTxt += "<td>Sl#</td>"
                    HtmlTxt += "<td>Name</td></tr>"
                    HtmlTxt += "</thead>"
                    HtmlTxt += "<tbody>"
                    For i = 0 To _dt.Rows.Count - 1
                        ' Rows whose manufacturer is null or blank after trimming are skipped. The
                        ' serial number still uses the row index, so numbering can skip values: if
                        ' the second row is blank, the shown numbers are 1 and 3.
                        If Len(Trim(StrConv(IIf(IsDBNull(_dt.Rows(i)("MFC_DESC")), "", _dt.Rows(i)("MFC_DESC")), VbStrConv.ProperCase))) > 0 Then
                            HtmlTxt += "<tr>"
                            ' Because + binds tighter than &, i + 1 is computed before
                            ' concatenation. Row index 0 shows as 1.
                            HtmlTxt += "<td>" & i + 1 & "</td>"
                            HtmlTxt += "<td> " & HttpUtility.HtmlEncode(StrConv(IIf(IsDBNull(_dt.Rows(i)("MFC_DESC")), "", _dt.Rows(i)("MFC_DESC")), VbStrConv.ProperCase)) & "</td>"

                            HtmlTxt += "</tr>"
                        End If
                    Next i
                    HtmlTxt += "</tbody>"
                    HtmlTxt += "</table>"
                    ' This replaces the panel's entire previous content with the new supplier
                    ' block.
                    divRight.InnerHtml = HtmlTxt
                End If
            End If
            _genFun.RunScript(Me, "$('#divsupp').css('margin-top', '-3%');", False)
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
