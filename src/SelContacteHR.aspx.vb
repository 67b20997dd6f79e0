Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.OleDb
Imports System.Collections
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.Page
Imports System.Web.UI.HtmlControls

Partial Public Class form_PhoneBook_SelContacteHR
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs a popup where the user filters customers by branch, category, race, birth date and join
    ''' date, picks customers from the results and exports their phone numbers. On first load the
    ''' branch and race checklists are filled from lookup tables. Refresh runs checkDataValid, then
    ''' populateCustNo builds a SQL WHERE clause from the filters, lists the matches and locks the
    ''' filters until Back unlocks them. Add looks up phone numbers for the ticked customers and
    ''' writes them as RecipientId/ContactNo rows to an XML file named from the session ID. It then
    ''' emits script that resubmits the opener window's first form and closes the popup. List values
    ''' pass through QuoteLiteral before being joined into SQL, and the shared Common connection is
    ''' closed and disposed after each query.
    ''' </summary>
    Dim Common As New cCommon
    Dim mdsBasket As New DataSet
    Dim count As Integer
    Dim strGroupName As String = ""
    Dim strNew As String = ""
    ''' <summary>
    ''' Holds the one-table dataset that mdsTempInit builds and btnAdd_Click fills; page fields last
    ''' for one request, so it is rebuilt on every Add.
    ''' </summary>
    Dim mdsTemp As New DataSet

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The lists are filled only on the first request; on postbacks view state keeps the items
        ' and the user's ticks, and refilling would append duplicates.
        If Not Page.IsPostBack Then
            Call Me.populateBranch()
            Call Me.populateRace()
        End If

    End Sub

    Private Sub populateBranch()
        Dim dsData As New DataSet
        Dim intCnt As Integer
        Dim strSQL As String

        strSQL = "SELECT descpt FROM tpwbbs.cmzlocation c where delflag=0 order by descpt"

        dsData = Common.SelectQuery(strSQL, Common.Conn)
        ' The shared connection is closed and disposed as soon as the DataSet comes back, the same
        ' pattern every query in this page follows.
        Common.Conn.Close()
        Common.Conn.Dispose()

        For intCnt = 0 To dsData.Tables(0).Rows.Count - 1
            chkBranch.Items.Add(dsData.Tables(0).Rows(intCnt)("descpt"))
            ' Text and value are both the location description, so the description itself is what
            ' later goes into the location IN (...) filter.
            chkBranch.Items(intCnt).Value = dsData.Tables(0).Rows(intCnt)("descpt")
        Next
    End Sub

    Private Sub populateRace()
        Dim dsData As New DataSet
        Dim intCnt As Integer
        Dim strSQL As String

        ' Race descriptions are upper-cased in the query, so both the shown text and the value
        ' later used in the race IN (...) filter are upper case.
        strSQL = "SELECT ucase(descpt) as descpt FROM tpwbbs.cmzrace c where delflag=0 order by descpt"

        dsData = Common.SelectQuery(strSQL, Common.Conn)
        Common.Conn.Close()
        Common.Conn.Dispose()

        For intCnt = 0 To dsData.Tables(0).Rows.Count - 1
            chkRace.Items.Add(dsData.Tables(0).Rows(intCnt)("descpt"))
            chkRace.Items(intCnt).Value = dsData.Tables(0).Rows(intCnt)("descpt")
        Next

    End Sub

    Public Sub clearMessage()
        lblErrMsg.Text = ""
        lblSuccessMsg.Text = ""
    End Sub

    ''' <summary>
    ''' Reverses the state that populateCustNo sets on success: filters become editable again and
    ''' the result list is emptied.
    ''' </summary>
    Protected Sub btnBack2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack2.Click
        enableSelection()
        btnBack2.Enabled = False
        chkAllCust.Checked = False
        chkAllCust.Enabled = False

        chkCust.Items.Clear()
        chkCust.Enabled = False
        btnAdd.Enabled = False
        btnRefresh2.Enabled = True
    End Sub

    Protected Sub chkAllCust_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intCnt As Integer

        ' Ticks or clears every customer item to match the all-customers checkbox.
        If chkAllCust.Checked Then
            For intCnt = 0 To chkCust.Items.Count - 1
                chkCust.Items(intCnt).Selected = True
            Next
        Else
            For intCnt = 0 To chkCust.Items.Count - 1
                chkCust.Items(intCnt).Selected = False
            Next
        End If
    End Sub

    Protected Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim intCnt As Integer
        Dim drTemp As DataRow
        Dim dtCustNo As DataTable
        Dim intLoop As Integer
        Dim strCust As String
        Dim strScript As New StringBuilder
        Dim intCntC As Integer

        strCust = ""
        intCntC = 0
        intCnt = 0

        clearMessage()

        Dim li As ListItem
        ' intCntC is the item index and intCnt counts unticked items; ticked values are quoted and
        ' comma-joined, e.g. A1 and B'2 give 'A1','B''2', with a trailing comma.
        For Each li In chkCust.Items
            If li.Selected Then
                strCust = strCust & QuoteLiteral(chkCust.Items(intCntC).Value) & ","
            Else
                intCnt = intCnt + 1
            End If

            intCntC = intCntC + 1
        Next

        ' If no item is ticked (or the list is empty, where 0 equals 0), stop here; this also
        ' guarantees strCust has a trailing comma to strip.
        If intCnt = chkCust.Items.Count Then
            lblErrMsg.Text = "Please select contact no first!"
            Exit Sub
        End If

        ' For example, 'A1','B2', becomes " in ('A1','B2')", which getContactNo appends straight
        ' after custcode.
        strCust = " in (" & strCust.Substring(0, strCust.Length - 1) & ")"


        dtCustNo = getContactNo(strCust)

        ' When no rows come back no file is written, but the closing script below still runs.
        If dtCustNo.Rows.Count > 0 Then
            ' mdsTempInit adds the two-column table as Tables(0); Clear then just empties it.
            Call mdsTempInit()

            mdsTemp.Tables(0).Clear()
            For intLoop = 0 To dtCustNo.Rows.Count - 1
                drTemp = mdsTemp.Tables(0).NewRow
                drTemp.BeginEdit()
                drTemp("RecipientId") = dtCustNo.Rows(intLoop)("custcode")
                drTemp("ContactNo") = dtCustNo.Rows(intLoop)("hpno")
                drTemp.EndEdit()
                mdsTemp.Tables(0).Rows.Add(drTemp)
            Next

            Call WriteMyBasketToXML(mdsTemp)

        End If

        ' The script goes into Literal1, so the browser runs it from the response: it resubmits
        ' the opener page's first form and closes this window.
        strScript.Append("<SCRIPT LANGUAGE=javascript>")
        strScript.Append("window.opener.document.forms(0).submit();")
        strScript.Append("self.close();")
        strScript.Append("</SCRIPT>")

        Literal1.Text = strScript.ToString
    End Sub

    ''' <summary>
    ''' disableSelection and enableSelection toggle the same fourteen filter controls; a new filter
    ''' control must be added to both.
    ''' </summary>
    Private Sub disableSelection()
        chkBranch.Enabled = False
        RdButCustCategory.Enabled = False
        RdBut.Enabled = False
        chkRace.Enabled = False
        imgbtnBrithFrm.Enabled = False
        imgbtnBrithTo.Enabled = False
        imgbtnJoinFrm.Enabled = False
        imgbtnJoinTo.Enabled = False
        txtBrithDateFrm.Enabled = False
        txtBrithDateTo.Enabled = False
        txtJoinDateFrm.Enabled = False
        txtJoinDateTo.Enabled = False
        chkRaceAll.Enabled = False
        chkBranchAll.Enabled = False
    End Sub

    Private Sub enableSelection()
        chkBranch.Enabled = True
        RdButCustCategory.Enabled = True
        RdBut.Enabled = True
        chkRace.Enabled = True
        imgbtnBrithFrm.Enabled = True
        imgbtnBrithTo.Enabled = True
        imgbtnJoinFrm.Enabled = True
        imgbtnJoinTo.Enabled = True
        txtBrithDateFrm.Enabled = True
        txtBrithDateTo.Enabled = True
        txtJoinDateFrm.Enabled = True
        txtJoinDateTo.Enabled = True
        chkRaceAll.Enabled = True
        chkBranchAll.Enabled = True
    End Sub

    Protected Sub btnRefresh2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh2.Click
        Call clearMessage()

        ' populateCustNo depends on these checks: at least one branch ticked, and any date ranges
        ' parse and are in order.
        If checkDataValid() = False Then
            Exit Sub
        End If

        Call populateCustNo()
    End Sub

    Private Sub populateCustNo()
        Dim strBranch As String
        Dim strBirthDate As String
        Dim strCategory As String
        Dim strJoinDate As String
        Dim strRace As String
        Dim strSQL As String
        Dim dsData As DataSet
        Dim intCnt As Integer

        strBranch = ""
        strCategory = ""
        strRace = ""
        strJoinDate = ""
        strBirthDate = ""
        strSQL = ""

        dsData = New DataSet
        chkCust.Items.Clear()

        ' The branch clause is always added; checkDataValid ensures at least one branch is ticked,
        ' so there is a trailing comma to remove.
        For intCnt = 0 To chkBranch.Items.Count - 1
            If chkBranch.Items(intCnt).Selected Then
                strBranch = strBranch & QuoteLiteral(chkBranch.Items(intCnt).Value) & ","
            End If
        Next
        strBranch = " and location in (" & strBranch.Substring(0, strBranch.Length - 1) & ")"

        ' When item 2 is selected no category clause is added; otherwise the ticked values among
        ' all items except the last are joined into the clause.
        If RdButCustCategory.Items(2).Selected = False Then
            For intCnt = 0 To RdButCustCategory.Items.Count - 2
                If RdButCustCategory.Items(intCnt).Selected Then
                    strCategory = strCategory & QuoteLiteral(RdButCustCategory.Items(intCnt).Value) & ","
                End If
            Next
            strCategory = " and category in (" & strCategory.Substring(0, strCategory.Length - 1) & ")"

        End If

        For intCnt = 0 To chkRace.Items.Count - 1
            If chkRace.Items(intCnt).Selected Then
                strRace = strRace & QuoteLiteral(chkRace.Items(intCnt).Value) & ","
            End If
        Next
        ' Race is optional: if nothing is ticked the clause is left out, so every race matches.
        If strRace <> "" Then
            strRace = " and race in (" & strRace.Substring(0, strRace.Length - 1) & ")"
        End If

        ' Birth dates are used only when both are given; each is parsed with CDate, reformatted as
        ' yyyy-MM-dd and compared inclusively against date(DOB).
        If txtBrithDateFrm.Text <> "" And txtBrithDateTo.Text <> "" Then
            strBirthDate = " and date(DOB)>='" & Format(CDate(txtBrithDateFrm.Text.Trim), "yyyy-MM-dd") & "' and date(DOB)<='" & Format(CDate(txtBrithDateTo.Text.Trim), "yyyy-MM-dd") & "'"
        End If

        ' Only YES adds a join date range; NO and BOTH add no SignUpDate clause.
        If RdBut.SelectedValue = "YES" Then
            strJoinDate = " and date(SignUpDate)>='" & Format(CDate(txtJoinDateFrm.Text.Trim), "yyyy-MM-dd") & "' and date(SignUpDate)<='" & Format(CDate(txtJoinDateTo.Text.Trim), "yyyy-MM-dd") & "'"
        End If

        ' Keeps phone numbers that are exactly 12 characters with no slash, or longer than 12 and
        ' containing a slash; e.g. a 13-character number passes only with a '/'. Item text becomes
        ' "hpno  ( name - code )".
        strSQL = " SELECT custcode,concat(hpno,'  ( ',custname,' - ',custcode,' )') as cust " & _
                    " FROM tpwbbs.custmaster c where hpno<>'' and hpno is not null and " & _
                    " ((length(hpno)>12 and hpno like '%/%') or (length(hpno)=12 and hpno not like '%/%')) " & strBirthDate & strJoinDate & strRace & strCategory & strBranch


        dsData = Common.SelectQuery(strSQL, Common.Conn)
        Common.Conn.Close()
        Common.Conn.Dispose()

        ' On an empty result the filters stay editable and the buttons are left unchanged, so the
        ' user can adjust and retry.
        If dsData.Tables(0).Rows.Count > 0 Then
            For intCnt = 0 To dsData.Tables(0).Rows.Count - 1
                chkCust.Items.Add(dsData.Tables(0).Rows(intCnt)("cust"))
                ' The value is custcode, which btnAdd_Click later sends to getContactNo.
                chkCust.Items(intCnt).Value = dsData.Tables(0).Rows(intCnt)("custcode")
            Next
        Else
            lblErrMsg.Text = "No data found on the selection!"
            Exit Sub
        End If

        ' Locks the filters so the shown list matches the query until Back is pressed.
        Call disableSelection()
        btnRefresh2.Enabled = False
        btnBack2.Enabled = True
        btnAdd.Enabled = True
        chkAllCust.Enabled = True
        chkCust.Enabled = True
    End Sub

    Private Function checkDataValid() As Boolean
        Dim intCntC As Integer
        intCntC = 0
        Dim li As ListItem
        ' Counts unticked branches; a count equal to Items.Count means none is ticked, including
        ' when the list is empty.
        For Each li In chkBranch.Items
            If li.Selected = False Then
                intCntC = intCntC + 1
            End If
        Next

        If intCntC = chkBranch.Items.Count Then
            lblErrMsg.Text = "Please select branch first!"
            Return False
        End If

        ' Birth date checks run in order: each box parses, both or neither are filled, then From
        ' is not after To.
        If txtBrithDateFrm.Text <> "" Then
            If IsDate(txtBrithDateFrm.Text.Trim) = False Then
                lblErrMsg.Text = "Please key in valid brith date from first!"
                Return False
            End If
        End If

        If txtBrithDateTo.Text <> "" Then
            If IsDate(txtBrithDateTo.Text.Trim) = False Then
                lblErrMsg.Text = "Please key in valid brith date to first!"
                Return False
            End If
        End If

        If txtBrithDateFrm.Text = "" And txtBrithDateTo.Text <> "" Then
            lblErrMsg.Text = "Please select brith date from first!"
            Return False
        End If

        If txtBrithDateTo.Text = "" And txtBrithDateFrm.Text <> "" Then
            lblErrMsg.Text = "Please select brith date to first!"
            Return False
        End If

        If txtBrithDateTo.Text <> "" And txtBrithDateFrm.Text <> "" Then
            ' Fixed-width yyyy-MM-dd strings sort like dates, e.g. "2001-02-01" < "2001-12-31", so
            ' the string comparison gives date order.
            If Format(CDate(txtBrithDateFrm.Text.Trim), "yyyy-MM-dd") > Format(CDate(txtBrithDateTo.Text.Trim), "yyyy-MM-dd") Then
                lblErrMsg.Text = "Brith Date :Date From cannot more than Date To!"
                Return False
            End If
        End If

        If RdBut.SelectedValue = "YES" Then

            ' IsDate is False for empty text, so an empty join date box gets the "valid date"
            ' message from these checks.
            If IsDate(txtJoinDateFrm.Text.Trim) = False Then
                lblErrMsg.Text = "Please key in valid join date from first!"
                Return False
            End If

            If IsDate(txtJoinDateTo.Text.Trim) = False Then
                lblErrMsg.Text = "Please key in valid join date to first!"
                Return False
            End If

            If txtJoinDateFrm.Text = "" Then
                lblErrMsg.Text = "Please select join date from first!"
                Return False
            End If

            If txtJoinDateTo.Text = "" Then
                lblErrMsg.Text = "Please select join date to first!"
                Return False
            End If

            If Format(CDate(txtJoinDateFrm.Text.Trim), "yyyy-MM-dd") > Format(CDate(txtJoinDateTo.Text.Trim), "yyyy-MM-dd") Then
                lblErrMsg.Text = "Join Date :Date From cannot more than Date To!"
                Return False
            End If
        End If


        Return True
    End Function

    Protected Sub RdBut_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdBut.SelectedIndexChanged
        ' Join date inputs are shown only for YES, the same value that checkDataValid and
        ' populateCustNo test before using them.
        If RdBut.SelectedValue = "NO" Or RdBut.SelectedValue = "BOTH" Then
            txtJoinDateTo.Visible = False
            txtJoinDateFrm.Visible = False
            imgbtnJoinTo.Visible = False
            imgbtnJoinFrm.Visible = False
            lblMemberJoinDateFrm.Visible = False
            lblMemberJoinDateTo.Visible = False
        Else
            txtJoinDateTo.Visible = True
            txtJoinDateFrm.Visible = True
            imgbtnJoinTo.Visible = True
            imgbtnJoinFrm.Visible = True
            lblMemberJoinDateFrm.Visible = True
            lblMemberJoinDateTo.Visible = True
        End If
    End Sub

    Protected Sub chkBranchAll_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intCntC As Integer

        ' Mirrors the single item of chkBranchAll onto every branch item;
        ' chkRaceAll_SelectedIndexChanged does the same for races.
        If chkBranchAll.Items(0).Selected = True Then
            For intCntC = 0 To chkBranch.Items.Count - 1
                chkBranch.Items(intCntC).Selected = True
            Next
        Else
            For intCntC = 0 To chkBranch.Items.Count - 1
                chkBranch.Items(intCntC).Selected = False
            Next
        End If
    End Sub

    Protected Sub chkRaceAll_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intCntC As Integer

        If chkRaceAll.Items(0).Selected = True Then
            For intCntC = 0 To chkRace.Items.Count - 1
                chkRace.Items(intCntC).Selected = True
            Next
        Else
            For intCntC = 0 To chkRace.Items.Count - 1
                chkRace.Items(intCntC).Selected = False
            Next
        End If
    End Sub

    Private Sub WriteMyBasketToXML(ByVal vdsTemp As DataSet)
        Dim myBasketXML As String

        Try
            ' One file per session ID, and WriteXml replaces any file already at that path, so
            ' each Add overwrites the previous export.
            myBasketXML = "C:\WINDOWS\Temp\" & Session("ID") & "-CustContact.xml"

            vdsTemp.WriteXml(myBasketXML)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub mdsTempInit()
        ' Builds two string columns, RecipientId and ContactNo, whose names become the element
        ' names in the XML file.
        Dim dtTemp As New DataTable
        Dim dcTemp As DataColumn

        Try
            dcTemp = New DataColumn()
            dcTemp.DataType = Type.GetType("System.String")
            dcTemp.ColumnName = "RecipientId"
            dcTemp.ReadOnly = False
            dcTemp.Unique = False
            dtTemp.Columns.Add(dcTemp)

            dcTemp = New DataColumn()
            dcTemp.DataType = Type.GetType("System.String")
            dcTemp.ColumnName = "ContactNo"
            dcTemp.ReadOnly = False
            dcTemp.Unique = False
            dtTemp.Columns.Add(dcTemp)

            mdsTemp.Tables.Add(dtTemp)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function QuoteLiteral(ByVal vstrValue As String) As String
        If vstrValue Is Nothing Then
            vstrValue = ""
        End If
        ' Wraps the value in single quotes after doubling backslashes and single quotes; Nothing
        ' becomes ''. Example: O'Neil\x becomes 'O''Neil\\x'.
        Return "'" & vstrValue.Replace("\", "\\").Replace("'", "''") & "'"
    End Function

    Private Function getContactNo(ByVal vstrCust As String) As DataTable
        Dim strSQL As String
        Dim htIn As New Hashtable
        Dim dtCustCon As DataTable

        dtCustCon = New DataTable

        ' vstrCust is the " in (...)" fragment built in btnAdd_Click, appended directly after
        ' custcode.
        strSQL = " SELECT custcode,hpno" & _
                " FROM tpwbbs.custmaster c where custcode  " & vstrCust

        ' dtCustCon is passed to execReader with an empty Hashtable and then returned, so the
        ' caller gets whatever rows execReader loads into it.
        Call Common.execReader(strSQL, htIn, dtCustCon)

        getContactNo = dtCustCon
    End Function

End Class
