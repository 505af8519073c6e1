' Lists CRM request types as a hand-built HTML table and lets the user add or edit one through a
' dialog. Page_Load checks the CRM session and rebuilds the table on every request, postbacks
' included. btnEditDisp_ServerClick loads the record whose code is in hdnSlno, fills the dialog
' and keeps its uppercased description in hidrequesttype. btnSave_Click then uses that value for
' the duplicate check, saves, resets the fields and rebuilds the table. Failures are written to
' the log file through _genFun, and failed saves also raise a ShowError script.
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.WebRequestMethods
Imports System.Web.Profile
Imports System.Reflection
Partial Public Class CRM_CRMRequestTypes
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    Dim _genFun As New GenFunction
    Private _crmBll As New CrmBLL

    ''' <summary>
    ''' Load runs before the click handlers, so the table shown after a save is stale until
    ''' btnSave_Click calls FillRqstTypeRepeater again.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        _genFun.CheckCRMSession()
        FillRqstTypeRepeater()

    End Sub
    ''' <summary>
    ''' Builds the table from LoadRqstTypeDetails with an empty code, while the edit handler passes
    ''' a specific code. An empty result or a caught exception leaves the table unbuilt.
    ''' </summary>
    Sub FillRqstTypeRepeater()

        Dim dtrqsttype As New DataTable

        Try

            dtrqsttype = _crmBll.LoadRqstTypeDetails("")
            Dim strbuilder As New StringBuilder()
            If (dtrqsttype.Rows.Count > 0) Then
                strbuilder.AppendLine("<table style ='width:100%;margin-top:0px;' class='table' >")

                strbuilder.AppendLine("<thead class='theadstyle CRMColor'>")
                strbuilder.AppendLine("<tr style='height:30px'>")
                strbuilder.AppendLine("<td style='width:10% ;text-align:center '>")
                strbuilder.AppendLine("<b>Sl#</b>")
                strbuilder.AppendLine("</td>")

                strbuilder.AppendLine("<td style='width:60% '>")
                strbuilder.AppendLine("<b>Request Type</b>")
                strbuilder.AppendLine("</td>")

                strbuilder.AppendLine("<td style=' width:25% '>")
                strbuilder.AppendLine("<b>Status</b>")
                strbuilder.AppendLine("</td>")
                strbuilder.AppendLine("<td  style='width:5% '>")
                strbuilder.AppendLine("</td>")
                strbuilder.AppendLine("<td style='width: 5%;'>")
                strbuilder.AppendLine("</td>")

                strbuilder.AppendLine("</tr>")
                strbuilder.AppendLine("</thead>")
                strbuilder.AppendLine("<tbody>")
                ' Hash is only a display serial (1, 2, 3…) in row order and is unrelated to the
                ' stored CR_CODE.
                Dim Hash As Integer = 0

                For Each dr As DataRow In dtrqsttype.Rows

                    strbuilder.AppendLine("<tr>")
                    ' hash count

                    strbuilder.AppendLine("<td style='width:10%;' class='crmtd1 CrmTdBorder '>")
                    Hash = Hash + 1
                    strbuilder.AppendLine(Hash)

                    strbuilder.AppendLine("</td>")
                    strbuilder.AppendLine("<td class='CrmTdBorder' style='width: 60%;'>")
                    strbuilder.AppendLine("<div class='crmtddiv CRMFontColor' >")
                    ' A null description becomes an empty string. The text is proper-cased before
                    ' it is HTML-encoded, so "NEW CONNECTION" shows as "New Connection" and any
                    ' markup in stored text appears as plain text.
                    strbuilder.AppendLine(HttpUtility.HtmlEncode(StrConv(If(Not IsDBNull(dr("CRC_DESC")), dr("CRC_DESC"), ""), VbStrConv.ProperCase)))

                    strbuilder.AppendLine("</div>")
                    strbuilder.AppendLine("</td>")
                    strbuilder.AppendLine("<td class='CrmTdBorder' style='width: 25%;'>")
                    strbuilder.AppendLine("<div class='crmtddiv CRMFontColor'  >")

                    ' "Y" shows Active, any other non-null value shows Inactive, and null leaves
                    ' the cell empty.
                    If Not IsDBNull(dr("CRC_STATUS")) Then
                        strbuilder.AppendLine(If(dr("CRC_STATUS") = "Y", "Active", "Inactive"))
                    End If
                    strbuilder.AppendLine("</div>")

                    strbuilder.AppendLine("</td>")

                    strbuilder.AppendLine("<td class='CrmTdBorder' style='width: 5%;'>")
                    ' The row's CR_CODE is carried in data-slno, HTML-encoded. Because this is a
                    ' raw string, runat='server' has no server-side effect, and every row's image
                    ' gets the same id.
                    strbuilder.AppendLine(" <img id='btnedit' runat='server'  src='../Img/edit.png' alt='Edit img' Style='padding: 1px; margin-top: 1px;cursor:pointer;'  class='NewButton editbtn' data-slno='" & HttpUtility.HtmlEncode(Convert.ToString(If(Not IsDBNull(dr("CR_CODE")), dr("CR_CODE"), ""))) & "'>")

                    strbuilder.AppendLine("</td>")

                    strbuilder.AppendLine("<td class='CrmTdBorder' style='width: 5%;'>")
                    strbuilder.AppendLine("   ")

                    strbuilder.AppendLine("</td>")
                    strbuilder.AppendLine("</tr>")
                Next


                strbuilder.AppendLine("</tbody>")
                strbuilder.AppendLine("</table>")
                CRMRqstDtls.InnerHtml = strbuilder.ToString()
            Else
                ' With no rows, the placeholder text replaces the table and a warning popup is
                ' queued.
                CRMRqstDtls.InnerHtml = "No Data Found"
                _genFun.RunScript(Me, "ShowError('Warning','No Data Found')", True)
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    Protected Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        Try
            Dim crqsttype As New CrnRqstType
            ' An empty description re-shows the dialog with a warning and stops before any data
            ' call.
            If txtDesc.Value = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Please enter Request Type');", False)

                ' The selector takes the rendered ID from ClientID, whose prefix differs between
                ' hosts. Reshowing the dialog lets the user correct the entry.
                _genFun.RunScript(Me, "$('#" & AddRqstTypeDiv.ClientID & "').show();", True)
                txtDesc.Focus()
                Exit Sub
            End If

            ' The duplicate check runs for a new entry (empty hdnSlno) or when the edited text
            ' differs from the loaded one, ignoring case and outer spaces. For example, editing
            ' "Billing" to " billing" skips the check, so a record is never reported as its own
            ' duplicate.
            If hdnSlno.Value = "" Or hidrequesttype.Value.Trim.ToUpper <> txtDesc.Value.Trim.ToUpper Then

                Dim dtCheck As DataTable = _crmBll.CheckingRqstTypeDuplication(txtDesc.Value.ToUpper)

                If dtCheck.Rows.Count > 0 Then

                    _genFun.RunScript(Me, "ShowError('Warning','Request Type Already Added');", False)

                    _genFun.RunScript(Me, "$('#" & AddRqstTypeDiv.ClientID & "').show();", True)
                    Exit Sub
                End If
            End If

            With crqsttype
                ' CR_CODE is assigned only when editing, so a new entry reaches SaveCRMRqstType
                ' without a code.
                If hdnSlno.Value <> "" Then
                    .CR_CODE = hdnSlno.Value
                End If
                .CRC_DESC = txtDesc.Value
                .CRC_STATUS = cmbActive.Value

            End With

            Dim Slno As String = ""
            Slno = _crmBll.SaveCRMRqstType(crqsttype)

            ' The returned string is converted to Boolean implicitly. "True", "False" or numeric
            ' text convert, and anything else throws into the Catch, which logs the error and
            ' shows "Error on Saving".
            If Slno Then

                _genFun.RunScript(Me, "ShowError('Info','Data Saved Successfully');", False)

                ' Resetting the fields before hiding the dialog means the next add starts blank
                ' with status Y.
                clear()

                _genFun.RunScript(Me, "$('#" & AddRqstTypeDiv.ClientID & "').hide();", True)

                FillRqstTypeRepeater()


            Else

                _genFun.RunScript(Me, "ShowError('Error','Error on Saving');", True)
            End If


        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Error on Saving');", True)
        End Try
    End Sub

    ''' <summary>
    ''' hidrequesttype is not reset here. It is overwritten on the next edit load.
    ''' </summary>
    Private Sub clear()
        txtDesc.Value = ""
        cmbActive.Value = "Y"
        hdnSlno.Value = ""

    End Sub

    Protected Sub btnEditDisp_ServerClick(sender As Object, e As System.EventArgs) Handles btnEditDisp.ServerClick

        Dim dt As New DataTable
        Try
            ' Loads the single record named by hdnSlno and, if found, shows both the dialog and
            ' its background.
            dt = _crmBll.LoadRqstTypeDetails(hdnSlno.Value)
            If dt.Rows.Count > 0 Then
                _genFun.RunScript(Me, "$('#" & AddRqstTypeDiv.ClientID & "').show();", True)
                _genFun.RunScript(Me, "$('#" & divBackground.ClientID & "').show();", True)
                txtDesc.Value = dt.Rows(0).Item("CRC_DESC").ToString
                ' The uppercased original is what btnSave_Click compares against to decide whether
                ' the duplicate check is needed.
                hidrequesttype.Value = dt.Rows(0).Item("CRC_DESC").ToString.ToUpper
                ' The raw stored status (such as "Y") is put straight into cmbActive, so it has to
                ' match one of that control's option values.
                cmbActive.Value = dt.Rows(0).Item("CRC_STATUS").ToString

            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

End Class
