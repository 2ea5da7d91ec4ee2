''' <summary>The domain rules the page rests on, against the sample data.</summary>
Public Class DomainTests
    Inherits DatabaseTest

    Private ReadOnly _bll As New IPIssuetoPatientsBLL()

    ''' <summary>
    ''' Header of issue IP1001 at outlet OU1 on counter C1, with gross and net amounts of 60.
    ''' </summary>
    Private Shared Function Master() As IPIssuetoPatientsDto
        Return New IPIssuetoPatientsDto With {.BM_NO = "IP1001", .OU_CODE = "OU1", .PC_CNTRCODE = "C1", .MultiHospitalCode = "H1", .BMD_DATE = Date.Now,
            .IP_NO = "IP1001", .PT_NO = "PT1001", .DO_CODE = "D1", .UserCode = "U1", .BMN_GRAMT = 60, .BMN_NETAMT = 60}
    End Function

    ''' <summary>
    ''' One detail row whose serial number is read from the stock table, so it names an existing
    ''' batch. A break quantity of 10 means 10 loose units make one whole unit in the stock
    ''' arithmetic below.
    ''' </summary>
    Private Shared Function Row(itCode As String, batch As String, qty As Integer, loose As Integer) As IPIssuetoPatientsDto
        Return New IPIssuetoPatientsDto With {.IT_CODE = itCode, .ITC_BATCHNO = batch, .ITC_SLNO = CStr(Value("SELECT itc_slno FROM stock WHERE itc_batchno = '" & batch & "'")),
            .BDN_QTY = qty, .BDN_LOOSE = loose, .PBN_ITN_BREAKQTY = 10, .MCC_STOCKABLE = "Y", .ITD_EXPDATE = Date.Today.AddDays(90), .ITD_DOCDT = Date.Today,
            .BDN_AMOUNT = 20, .BMN_DISAMT = 2}
    End Function

    <Fact>
    Public Sub SaveTakesEachBatchsStockAndAdvancesTheCounter()
        ' P-SOON starts at 5/4, that is 5×10+4 = 54 units. Taking 1 whole and 6 loose removes 16
        ' units, which leaves 38 = 3/8. P-LATE goes from 20/0 to 18/0.
        Dim rows As New List(Of IPIssuetoPatientsDto) From {Row("PARA500", "P-SOON", 1, 6), Row("PARA500", "P-LATE", 2, 0)}
        Assert.Equal("True", _bll.SaveIssueToPatient(Master(), rows, "DL1", 2))
        Assert.Equal("3/8", Stock("P-SOON"))
        Assert.Equal("18/0", Stock("P-LATE"))
        ' One saved issue moves the counter of C1 on by one, from 1001 to 1002.
        Assert.Equal(1002, Value("SELECT next_no FROM counter WHERE pc_cntrcode = 'C1'"))
        Assert.Equal(2, CInt(Value("SELECT COUNT(*) FROM issue_detail d JOIN issue_master m USING (req_no) WHERE m.bm_no = 'IP1001'")))
        ' The two rows' BMN_DISAMT of 2 each are charged to limit DL1, giving 4.
        Assert.Equal(4D, CDec(Value("SELECT used_amt FROM disc_limit WHERE limit_no = 'DL1'")))
    End Sub

    <Fact>
    Public Sub SaveThatBreaksARuleLeavesNothingBehind()
        ' Asking for 21 from P-LATE, which holds 20, breaks a rule after the P-SOON row. The test
        ' then checks that the P-SOON stock, the counter and the issue count are all left as they
        ' were.
        Dim rows As New List(Of IPIssuetoPatientsDto) From {Row("PARA500", "P-SOON", 1, 0), Row("PARA500", "P-LATE", 21, 0)}
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() _bll.SaveIssueToPatient(Master(), rows, "", 2))
        ' The broken rule surfaces as the inner exception, with the message "Validation".
        Assert.Equal("Validation", ex.InnerException.Message)
        Assert.Equal("5/4", Stock("P-SOON"))
        Assert.Equal(1001, Value("SELECT next_no FROM counter WHERE pc_cntrcode = 'C1'"))
        Assert.Equal(3L, Value("SELECT COUNT(*) FROM issue_master"))
    End Sub

    <Fact>
    Public Sub CancelReturnsTheStockUnlessTheBillWasRefunded()
        ' Saving 2 from P-SOON gives an issue to cancel. Cancelling returns P-SOON to 5/4 and
        ' stamps the header with the user and reason. It also releases DL1's discount back to 0
        ' and drops the issue from the "N" listing.
        _bll.SaveIssueToPatient(Master(), New List(Of IPIssuetoPatientsDto) From {Row("PARA500", "P-SOON", 2, 0)}, "DL1", 2)
        Dim reqNo As String = Value("SELECT req_no FROM issue_master WHERE bm_no = 'IP1001'").ToString()
        Assert.Equal("True", _bll.DeleteIssueToPatient(reqNo, "IP1001", "OU1", "U1", "DL1", "Wrong patient"))
        Assert.Equal("5/4", Stock("P-SOON"))
        Assert.Equal("Y U1 Wrong patient", Value("SELECT bmc_cancel || ' ' || can_user || ' ' || can_reason FROM issue_master WHERE bm_no = 'IP1001'"))
        Assert.Equal(0D, CDec(Value("SELECT used_amt FROM disc_limit WHERE limit_no = 'DL1'")))
        Assert.Empty(_bll.GetMasterData("IP1001", "OU1", "N", "").Select("IssueNo = 'IP1001'"))

        ' IP0902 is refunded in the sample data, so cancelling it answers "Refund" and leaves
        ' bmc_cancel at N.
        Dim refunded As String = Value("SELECT req_no FROM issue_master WHERE bm_no = 'IP0902'").ToString()
        Assert.Equal("Refund", _bll.DeleteIssueToPatient(refunded, "IP0902", "OU1", "U1", "", "Any"))
        Assert.Equal("N", Value("SELECT bmc_cancel FROM issue_master WHERE bm_no = 'IP0902'"))
    End Sub

    <Fact>
    Public Sub ItemCancelRefusesAReturnedItemAndTakesOthersOff()
        ' AMOX250 on IP0903 is refused with "ItmRefund". Taking off VITC instead succeeds: V-1
        ' comes back to 61/0, gross falls to 11 and one detail row remains.
        Dim reqNo As String = Value("SELECT req_no FROM issue_master WHERE bm_no = 'IP0903'").ToString()
        Dim amox As New List(Of IPIssuetoPatientsDto) From {New IPIssuetoPatientsDto With {.IT_CODE = "AMOX250"}}
        Assert.Equal("ItmRefund", _bll.UpdateIssueToPatient(amox, reqNo, "IP0903", "OU1", "U1", ""))
        Dim vitc As New List(Of IPIssuetoPatientsDto) From {New IPIssuetoPatientsDto With {.IT_CODE = "VITC"}}
        Assert.Equal("True", _bll.UpdateIssueToPatient(vitc, reqNo, "IP0903", "OU1", "U1", ""))
        Assert.Equal("61/0", Stock("V-1"))
        Assert.Equal(11D, CDec(Value("SELECT bmn_gramt FROM issue_master WHERE bm_no = 'IP0903'")))
        Assert.Equal(1, _bll.GetChildDatas(reqNo, "IP0903", "OU1").Rows.Count)
    End Sub

    <Fact>
    Public Sub CreditLimitBlocksAsksOrAllows()
        ' Each answer begins with a letter. Y is returned for IP1002 with insurer INS1. Q,
        ' followed by 5000.00 and 4976.00, comes when 5000 is more than IP1001's 4976.00 balance.
        ' N comes when 10 fits, and IP1003 gets an empty answer.
        Dim credit As New ServiceEntryBLL()
        Assert.StartsWith("Y,", credit.CreditLimit("I", "IP1002", "INS1", "H1", 150, 0))
        Assert.StartsWith("Q,5000.00,4976.00,", credit.CreditLimit("I", "IP1001", "", "H1", 5000, 0))
        Assert.StartsWith("N,", credit.CreditLimit("I", "IP1001", "", "H1", 10, 0))
        Assert.Equal("", credit.CreditLimit("I", "IP1003", "", "H1", 10, 0))
    End Sub

    <Fact>
    Public Sub DiscountLimitUsedUpExpiredOrAllowed()
        ' DL3 and DL4 give the negative codes -1 and -2. For DL1 the asked amount comes back up to
        ' the 500 available, so 100 gives 100 and 600 gives 500.
        Dim search As New NSPatientSearchBLL()
        Assert.Equal("-1", search.PatientWiseDiscCheck("DL3", 0, 10))
        Assert.Equal("-2", search.PatientWiseDiscCheck("DL4", 0, 10))
        Assert.Equal("100", search.PatientWiseDiscCheck("DL1", 0, 100))
        Assert.Equal("500", search.PatientWiseDiscCheck("DL1", 0, 600))
    End Sub

End Class
