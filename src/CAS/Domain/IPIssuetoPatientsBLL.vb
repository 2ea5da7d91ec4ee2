Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Reads for the in-patient issue screen, plus the writes that save an issue, cancel a whole
    ''' issue or cancel some of its items. Each write runs in one transaction, locking the counter,
    ''' stock, master and detail rows it changes.
    ''' </summary>
    Public Class IPIssuetoPatientsBLL

        ''' <summary>
        ''' Reads the hospital's tax settings and the description of its nil-tax code.
        ''' </summary>
        Public Function GetGstParameters(hoCode As String) As DataTable
            ' The LEFT JOIN keeps the hospital row when no nil-tax code is set; TXC_DESC is then
            ' DBNull.
            Return Db.Table("SELECT h.tax_on_net AS ""TaxOnNet"", h.mhc_phtaxcalcinpatientmode AS ""MHC_PHTAXCALCINPATIENTMODE"", h.mhc_niltxcode AS ""MHC_NILTXCODE"", " &
                            "t.txc_desc AS ""TXC_DESC"", h.itmgst AS ""ITMGST"" FROM hospital h LEFT JOIN tax t ON t.tx_code = h.mhc_niltxcode WHERE h.ho_code = @p0", hoCode)
        End Function

        ''' <summary>The outlet's issue counter and the number the next issue gets: no row when it has none.</summary>
        Public Function GetIssueCounter(outlet As String) As DataTable
            ' ISSUE_NO is only a preview. SaveIssueToPatient reads the number again under a lock,
            ' so the saved number differs when another issue is saved first.
            Return Db.Table("SELECT pc_cntrcode AS ""PC_CNTRCODE"", prefix || next_no AS ""ISSUE_NO"" FROM counter WHERE ou_code = @p0", outlet)
        End Function

        ''' <summary>The tax codes whose description holds the text.</summary>
        Public Function SearchTax(prefix As String) As DataTable
            ' Matches anywhere in the description, ignoring case, and returns at most 20 codes.
            Return Db.Table("SELECT tx_code AS ""TX_CODE"", txc_desc AS ""TXC_DESC"", txn_salper AS ""TXN_SALPER"", txn_cessper AS ""TXN_CESSPER"" FROM tax " &
                            "WHERE txc_desc ILIKE '%' || @p0 || '%' ORDER BY txc_desc LIMIT 20", prefix)
        End Function

        ''' <summary>The outlet's cess percent.</summary>
        Public Function GetCessAmount(outlet As String) As String
            ' Returns "0" when the outlet has no row.
            Return CStr(If(Db.Scalar("SELECT cess_per::text FROM outlet WHERE ou_code = @p0", outlet), "0"))
        End Function

        ''' <summary>How many of the item's batches in stock in the outlet have expired.</summary>
        Public Function CheckMedicineValidation(outlet As String, itCode As String) As Integer
            ' Counts only expired batches that still hold whole or loose stock, so 0 means nothing
            ' expired is left on hand.
            Return CInt(Db.Scalar("SELECT COUNT(*) FROM stock WHERE ou_code = @p0 AND it_code = @p1 AND (itn_qty > 0 OR itn_loose > 0) AND itd_expdate < current_date", outlet, itCode))
        End Function

        ''' <summary>The scheme's co-payment and discount for the item: sc_status N when the scheme exempts it.</summary>
        Public Function GetSchemeCopay(hoCode As String, scCode As String, itCode As String) As DataTable
            ' The exemption join is limited to this item. With no exemption row, sc_status is 'Y'
            ' and DISPER carries the scheme's in-patient discount. With one, sc_status is 'N' and
            ' DISPER is 0. The unquoted alias sc_status comes back in lower case.
            Return Db.Table("SELECT CASE WHEN e.it_code IS NULL THEN 'Y' ELSE 'N' END AS sc_status, s.smn_ipcopayper AS ""SMN_IPCOPAYPER"", s.smn_ipdisper AS ""SMN_IPDISPER"", " &
                            "CASE WHEN e.it_code IS NULL THEN s.smn_ipdisper ELSE 0 END AS ""DISPER"" " &
                            "FROM scheme s LEFT JOIN scheme_exemption e ON e.sc_code = s.sc_code AND e.it_code = @p2 WHERE s.ho_code = @p0 AND s.sc_code = @p1", hoCode, scCode, itCode)
        End Function

        ''' <summary>The item's CGST and SGST shares of its tax.</summary>
        Public Function GetGstItemDetails(itCode As String) As DataTable
            ' Returns no row when the item code is unknown.
            Return Db.Table("SELECT itn_cgstper AS ""ITN_CGSTPER"", itn_sgstper AS ""ITN_SGSTPER"" FROM item WHERE it_code = @p0", itCode)
        End Function

        ''' <summary>
        ''' The earlier, uncancelled issues: of the admission when ipNo is given, of the patient when
        ''' patNo is given, of the outlet unless showAllOutlet is Y.
        ''' </summary>
        Public Function GetMasterData(ipNo As String, outlet As String, showAllOutlet As String, patNo As String) As DataTable
            ' Nothing becomes '', and an empty ipNo or patNo turns that filter off. showAllOutlet
            ' 'Y' drops the outlet filter. Slno numbers the rows 1, 2, … in req_no order.
            ' BillRefund is 'Y' when the bill is flagged refunded or any detail row has returned
            ' whole or loose quantity.
            Return Db.Table(
                "SELECT row_number() OVER (ORDER BY m.req_no) AS ""Slno"", m.req_no::text AS ""ReqNo"", m.bm_no AS ""IssueNo"", m.hoc_ptname AS ""PatientName"", " &
                "       m.ip_no AS ""IpNumber"", to_char(m.bmd_date, 'DD/MM/YYYY HH12:MI:SS AM') AS ""RequestDate"", m.bmc_issuedperson AS ""issuedper"", " &
                "       m.bmc_surgery AS ""SurTypes"", m.sr_code AS ""SurCode"", COALESCE(s.sr_name, '') AS ""SURNAME"", m.da_code AS ""DisAuthCode"", " &
                "       COALESCE(a.da_name, '') AS ""DISAUTHNAME"", m.dc_code AS ""DisCategCode"", COALESCE(c.dc_name, '') AS ""DISCATEGORY"", " &
                "       COALESCE(m.do_code, '') AS ""DO_CODE"", COALESCE(d.do_name, '') AS ""DOC_NAME"", " &
                "       CASE WHEN m.bmc_refund = 'Y' OR EXISTS (SELECT 1 FROM issue_detail r WHERE r.req_no = m.req_no AND r.bdn_retqty + r.bdn_retlos > 0) THEN 'Y' ELSE 'N' END AS ""BillRefund"", " &
                "       m.ou_code AS ""ou_code"", COALESCE(u.user_name, m.user_code) AS ""UserName"" " &
                "FROM issue_master m LEFT JOIN surgery s ON s.sr_code = m.sr_code LEFT JOIN disc_authority a ON a.da_code = m.da_code " &
                "     LEFT JOIN disc_category c ON c.dc_code = m.dc_code LEFT JOIN doctor d ON d.do_code = m.do_code LEFT JOIN app_user u ON u.user_code = m.user_code " &
                "WHERE m.bmc_cancel = 'N' AND (@p0 = '' OR m.ip_no = @p0) AND (@p3 = '' OR m.pt_no = @p3) AND (@p2 = 'Y' OR m.ou_code = @p1) " &
                "ORDER BY m.req_no", If(ipNo, ""), If(outlet, ""), If(showAllOutlet, ""), If(patNo, ""))
        End Function

        ''' <summary>The issue's uncancelled detail rows, one a batch, with the stock the batch has now.</summary>
        Public Function GetChildDatas(reqNo As String, issueNo As String, outlet As String) As DataTable
            ' The LEFT JOIN on the batch serial gives the batch's current stock, or 0 when the row
            ' has no batch. Some columns appear under two names for different callers, such as
            ' it_code as BDC_DRGCODE and IT_CODE. CInt(reqNo) throws on non-numeric text.
            Return Db.Table(
                "SELECT d.bmc_slno::text AS ""BmcSlno"", d.itc_doctype AS ""ITC_DOCTYPE"", COALESCE(d.itc_slno::text, '') AS ""ITC_SLNO"", d.itc_docno AS ""ITC_DOCNO"", " &
                "       d.it_code AS ""BDC_DRGCODE"", d.it_code AS ""IT_CODE"", i.itc_desc AS ""ITC_DESC"", d.pbc_itc_breakable AS ""PBC_ITC_BREAKABLE"", " &
                "       d.pbn_itn_breakqty AS ""PBN_ITN_BREAKQTY"", d.bmn_disamt AS ""BMN_DISAMT"", d.bmn_disper AS ""BMN_DISPER"", d.rpn_copaymentper AS ""RPN_COPAYMENTPER"", " &
                "       d.rpn_copayment AS ""RPN_COPAYMENT"", d.mcc_stockable AS ""MCC_STOCKABLE"", d.mcc_batchrqd AS ""MCC_BATCHRQD"", d.bdn_amount AS ""BDN_AMOUNT"", " &
                "       d.bmn_saletax AS ""BMN_SALETAX"", d.bmn_cess AS ""BMN_CESS"", COALESCE(t.txc_desc, '') AS ""TaxDesc"", d.tx_code AS ""TaxCode"", " &
                "       d.acttx_code AS ""ActTaxcode"", d.txn_salper AS ""TaxPer"", d.cessper AS ""Cessper"", d.bmn_saletax AS ""TaxAmount"", d.bmn_cess AS ""CessAmount"", " &
                "       d.bdn_saletaxch AS ""PatPayTax"", d.bdn_saletaxcr AS ""CusPayTax"", m.bmn_cessch AS ""CessCh"", m.bmn_cesscr AS ""CessCr"", " &
                "       d.rpc_scheme AS ""RPC_SCHEME"", d.bdn_qty AS ""BDN_QTY"", d.bdn_loose AS ""BDN_LOOSE"", " &
                "       CASE WHEN d.bdn_retqty + d.bdn_retlos > 0 THEN 'Y' ELSE 'N' END AS ""ItemRefund"", d.itc_batchno AS ""ITC_BATCHNO"", " &
                "       to_char(d.itd_expdate, 'DD/MM/YYYY') AS ""ITD_EXPDATE"", COALESCE(s.itn_qty, 0) AS ""ActQty"", COALESCE(s.itn_loose, 0) AS ""ActLoose"", " &
                "       d.itc_mrptype AS ""ITC_MRPTYPE"", d.itn_mrp AS ""ITN_MRP"", d.itn_originalmrp AS ""ITN_ORIGINALMRP"", d.itn_prate AS ""ITN_PRATE"", " &
                "       d.itc_purtype AS ""ITC_PURTYPE"", d.itn_strip AS ""ITN_STRIP"", COALESCE(s.itn_qty, 0) AS ""BDN_QOH"", d.su_code AS ""SU_CODE"", " &
                "       d.itn_pack AS ""ITN_PACK"", d.tx_code AS ""TX_CODE"", d.txn_salper AS ""TXN_SALPER"", d.cessper AS ""TXN_CESSPER"", " &
                "       to_char(d.itd_docdt, 'DD/MM/YYYY') AS ""ITD_DOCDT"" " &
                "FROM issue_detail d JOIN issue_master m ON m.req_no = d.req_no JOIN item i ON i.it_code = d.it_code " &
                "     LEFT JOIN tax t ON t.tx_code = d.tx_code LEFT JOIN stock s ON s.itc_slno = d.itc_slno " &
                "WHERE m.req_no = @p0 AND m.bm_no = @p1 AND m.ou_code = @p2 AND d.bdc_cancel = 'N' ORDER BY d.bdn_slno", CInt(reqNo), issueNo, outlet)
        End Function

        ''' <summary>
        ''' Saves the issue in one transaction: the master under the outlet counter's next number,
        ''' a detail row a batch, stock taken from each batch, the counter advanced and the discount
        ''' booked against the discount limit when limitNo is given. "True" when saved.
        ''' </summary>
        Public Function SaveIssueToPatient(master As IPIssuetoPatientsDto, rows As List(Of IPIssuetoPatientsDto), limitNo As String, decimals As Integer) As String
            ' Every write below shares this transaction. Any exception, including a Db.Rule thrown
            ' by TakeStock, skips Commit, and disposal rolls back the counter, stock and rows
            ' together.
            Using conn As NpgsqlConnection = Db.Connect(), tx As NpgsqlTransaction = conn.BeginTransaction()
                ' FOR UPDATE holds the counter row until commit, so two saves on the same counter
                ' run one after the other and cannot take the same number. For example, prefix
                ' "IS" with next_no 105 gives "IS105".
                Dim counter As DataTable = Db.Table(conn, tx, "SELECT prefix || next_no FROM counter WHERE pc_cntrcode = @p0 AND ou_code = @p1 FOR UPDATE", master.PC_CNTRCODE, master.OU_CODE)
                ' A missing counter stops the save before anything is written.
                If counter.Rows.Count = 0 Then Throw Db.Rule("Set Counter for Outlet")
                master.BM_NO = counter.Rows(0)(0)
                ' Advances the counter so the next save gets 106 in the example.
                Db.Execute(conn, tx, "UPDATE counter SET next_no = next_no + 1 WHERE pc_cntrcode = @p0", master.PC_CNTRCODE)
                Dim m As IPIssuetoPatientsDto = master
                ' The array binds in order to @p0…@p49, with Nothing strings sent as "". NULLIF
                ' stores an empty doctor code as NULL. Gross, net and discount are rounded to
                ' decimals places; with 2, 12.3456 becomes 12.35. RETURNING hands back the new
                ' req_no, which links the detail rows.
                Dim reqNo As Integer = Db.Command(conn, tx,
                    "INSERT INTO issue_master (bm_no, ou_code, pc_cntrcode, ho_code, bmd_date, ip_no, pt_no, hoc_ptname, bd_code, do_code, sa_code, cu_code, sc_code, " &
                    " ins_slno, vsc_slno, bmc_surgery, sr_code, da_code, dc_code, bmc_issuedperson, bmc_ipop, bmc_cacr, bmc_module, bmc_pinhouse, bmc_ptcode, ptc_sex, " &
                    " bmc_loadd1, bmc_loadd2, bmn_gramt, bmn_netamt, bmn_disamt, bmn_disper, bmn_saletaxch, bmn_saletaxcr, bmn_cessch, bmn_cesscr, bmc_cgsttotal, " &
                    " bmc_sgsttotal, bmc_tottaxsplit1ch, bmc_tottaxsplit1cr, bmc_tottaxsplit2ch, bmc_tottaxsplit2cr, bmn_credit, rpn_ptpayable, rpn_finalptpayable, " &
                    " rpn_totcopayment, limit_no, user_code, bmc_mchine, bmc_osuser) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, NULLIF(@p9, ''), @p10, @p11, " &
                    " @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, @p28, @p29, @p30, @p31, @p32, @p33, @p34, @p35, " &
                    " @p36, @p37, @p38, @p39, @p40, @p41, @p42, @p43, @p44, @p45, @p46, @p47, @p48, @p49) RETURNING req_no",
                    {m.BM_NO, m.OU_CODE, m.PC_CNTRCODE, m.MultiHospitalCode, m.BMD_DATE, m.IP_NO, m.PT_NO, If(m.HOC_PTNAME, ""), If(m.BD_CODE, ""), If(m.DO_CODE, ""),
                     If(m.SA_CODE, ""), If(m.CU_CODE, ""), If(m.SC_CODE, ""), If(m.INS_SLNO, ""), If(m.Vsc_Slno, ""), If(m.BMC_SURGERY, ""), If(m.SR_CODE, ""),
                     If(m.DA_CODE, ""), If(m.DC_CODE, ""), If(m.BMC_ISSUEDPERSON, ""), If(m.BMC_IPOP, ""), If(m.BMC_CACR, ""), If(m.BMC_MODULE, ""),
                     If(m.BMC_PINHOUSE, ""), If(m.BMC_PTCODE, ""), If(m.PTC_SEX, ""), If(m.BMC_LOADD1, ""), If(m.BMC_LOADD2, ""),
                     Math.Round(m.BMN_GRAMT, decimals), Math.Round(m.BMN_NETAMT, decimals), Math.Round(m.BMN_DISAMT, decimals), m.BMN_DISPER, m.BMN_SALETAXCH,
                     m.BMN_SALETAXCR, m.BMN_CESSCH, m.BMN_CESSCR, m.BMC_cgstTotal, m.BMC_sgstTotal, m.BMC_totTaxsplit1Ch, m.BMC_totTaxsplit1Cr,
                     m.BMC_totTaxsplit2Ch, m.BMC_totTaxsplit2Cr, m.BMN_CREDIT, m.RPN_PTPAYABLE, m.RPN_FINALPTPAYABLE, m.RPN_TOTCOPAYMENT, If(limitNo, ""),
                     m.UserCode, If(m.BMC_MCHINE, ""), If(m.BMC_OSUSER, "")}).ExecuteScalar()
                ' Rows are numbered from 1 in list order as bdn_slno, and GetChildDatas reads them
                ' back in that order.
                Dim slno As Integer = 0
                For Each r As IPIssuetoPatientsDto In rows
                    slno += 1
                    ' Items that are not stockable are stored without touching stock.
                    If r.MCC_STOCKABLE = "Y" Then
                        ' A short batch throws here. The whole issue then rolls back, including
                        ' detail rows already inserted.
                        TakeStock(conn, tx, CInt(r.ITC_SLNO), r.BDN_QTY, r.BDN_LOOSE, r.PBN_ITN_BREAKQTY, r.ITC_BATCHNO)
                    End If
                    ' NULLIF(...)::integer stores an empty batch serial as NULL. Missing flags
                    ' default to scheme N, stockable Y, batch required Y and breakable N.
                    Db.Command(conn, tx,
                        "INSERT INTO issue_detail (req_no, bdn_slno, it_code, itc_slno, itc_batchno, itc_docno, itc_doctype, itd_docdt, itd_expdate, bdn_qty, bdn_loose, " &
                        " itn_mrp, itn_actmrp, itn_originalmrp, itn_prate, itc_purtype, itc_mrptype, itn_strip, itn_pack, su_code, tx_code, acttx_code, txn_salper, cessper, " &
                        " bmn_disamt, bmn_disper, bdn_totamount, bdn_amount, bmn_saletax, bmn_cess, bmc_cgstper, bmc_sgstper, bmc_cgst, bmc_sgst, bmc_taxsplit1ch, " &
                        " bmc_taxsplit1cr, bmc_taxsplit2ch, bmc_taxsplit2cr, bdn_saletaxch, bdn_saletaxcr, rpn_copayment, rpn_copaymentper, rpc_scheme, mcc_stockable, " &
                        " mcc_batchrqd, pbc_itc_breakable, pbn_itn_breakqty) VALUES (@p0, @p1, @p2, NULLIF(@p3, '')::integer, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, " &
                        " @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, @p28, @p29, @p30, @p31, @p32, @p33, @p34, @p35, " &
                        " @p36, @p37, @p38, @p39, @p40, @p41, @p42, @p43, @p44, @p45, @p46)",
                        {reqNo, slno, r.IT_CODE, If(r.ITC_SLNO, ""), If(r.ITC_BATCHNO, ""), If(r.ITC_DOCNO, ""), If(r.ITC_DOCTYPE, ""), r.ITD_DOCDT, r.ITD_EXPDATE,
                         r.BDN_QTY, r.BDN_LOOSE, r.ITN_MRP, r.ITN_ACTMRP, r.ITN_ORIGINALMRP, r.ITN_PRATE, If(r.ITC_PURTYPE, ""), If(r.ITC_MRPTYPE, ""), r.ITN_STRIP,
                         r.ITN_PACK, If(r.SU_CODE, ""), If(r.TX_CODE, ""), If(r.ACTTX_CODE, ""), r.TXN_SALPER, r.Cessper, r.BMN_DISAMT, r.BMN_DISPER, r.BDN_TOTAMOUNT,
                         r.BDN_AMOUNT, r.BMN_SALETAX, r.BMN_CESS, r.BMC_cgstPer, r.BMC_sgstPer, r.BMC_cgst, r.BMC_sgst, r.BMC_Taxsplit1Ch, r.BMC_Taxsplit1Cr,
                         r.BMC_Taxsplit2Ch, r.BMC_Taxsplit2Cr, r.BDN_SALETAXCH, r.BDN_SALETAXCR, r.RPN_COPAYMENT, r.RPN_COPAYMENTPER, If(r.RPC_SCHEME, "N"),
                         If(r.MCC_STOCKABLE, "Y"), If(r.MCC_BATCHRQD, "Y"), If(r.PBC_ITC_BREAKABLE, "N"), r.PBN_ITN_BREAKQTY}).ExecuteNonQuery()
                Next
                ' Books the rounded sum of the rows' discounts against the limit: 10.5 and 4.25
                ' add 14.75 to used_amt. Without limitNo, no limit changes.
                If Not String.IsNullOrEmpty(limitNo) Then
                    Db.Execute(conn, tx, "UPDATE disc_limit SET used_amt = used_amt + @p1 WHERE limit_no = @p0", limitNo, Math.Round(rows.Sum(Function(r) r.BMN_DISAMT), decimals))
                End If
                ' Commit happens only after every row, stock change and limit update succeeds, and
                ' it releases the locks.
                tx.Commit()
            End Using
            ' Failures reach the caller as exceptions, not as other strings.
            Return "True"
        End Function

        ''' <summary>
        ''' Cancels the issue with the reason, returns its stock and its discount to the limit.
        ''' "Refund" when any of its items was returned; "True" when cancelled.
        ''' </summary>
        Public Function DeleteIssueToPatient(reqNo As String, issueNo As String, outlet As String, userCode As String, limitNo As String, reason As String) As String
            Using conn As NpgsqlConnection = Db.Connect(), tx As NpgsqlTransaction = conn.BeginTransaction()
                ' Locks the master row so another cancel or edit of this issue waits until commit.
                Dim master As DataTable = LockIssue(conn, tx, reqNo, issueNo, outlet)
                ' Returning before Commit disposes the transaction uncommitted, so nothing
                ' changes.
                If master.Rows.Count = 0 Then Return "No data found"
                ' Nothing for the item codes selects every uncancelled row of the issue.
                Dim details As DataTable = LockDetails(conn, tx, reqNo, Nothing)
                ' Any return, on the bill or on one item, blocks the cancel. The check runs before
                ' any write.
                If master.Rows(0)("bmc_refund") = "Y" OrElse details.Select("returned").Length > 0 Then Return "Refund"
                CancelDetails(conn, tx, details, limitNo)
                ' With bmc_cancel set, GetMasterData and LockIssue no longer see the issue.
                Db.Execute(conn, tx, "UPDATE issue_master SET bmc_cancel = 'Y', bmd_candate = now(), can_user = @p1, can_reason = @p2 WHERE req_no = @p0", CInt(reqNo), userCode, reason)
                tx.Commit()
            End Using
            Return "True"
        End Function

        ''' <summary>
        ''' Cancels the listed items of the issue, returns their stock and discount, and takes them
        ''' off the issue's totals. "Refund" when the bill is refunded, "ItmRefund" when a listed item
        ''' was returned, "True" when done, "No data found" when nothing matched.
        ''' </summary>
        Public Function UpdateIssueToPatient(rows As List(Of IPIssuetoPatientsDto), reqNo As String, issueNo As String, outlet As String, userCode As String, limitNo As String) As String
            Using conn As NpgsqlConnection = Db.Connect(), tx As NpgsqlTransaction = conn.BeginTransaction()
                Dim master As DataTable = LockIssue(conn, tx, reqNo, issueNo, outlet)
                If master.Rows.Count = 0 Then Return "No data found"
                ' A refunded bill blocks partial cancelling before the detail rows are read.
                If master.Rows(0)("bmc_refund") = "Y" Then Return "Refund"
                ' Matching is by item code, so every uncancelled row of a listed item is
                ' cancelled, across all its batches.
                Dim details As DataTable = LockDetails(conn, tx, reqNo, rows.Select(Function(r) r.IT_CODE).ToArray())
                If details.Rows.Count = 0 Then Return "No data found"
                ' A returned row blocks the whole request, so no listed item is cancelled.
                If details.Select("returned").Length > 0 Then Return "ItmRefund"
                CancelDetails(conn, tx, details, limitNo)
                ' Totals drop by the sums over the cancelled rows: gross by bdn_totamount,
                ' discount by bmn_disamt, net by bdn_amount, and each tax part by its own column.
                ' For example, gross 500 with cancelled rows of 120 and 30 becomes 350.
                Db.Execute(conn, tx, "UPDATE issue_master SET bmn_gramt = bmn_gramt - @p1, bmn_disamt = bmn_disamt - @p2, bmn_netamt = bmn_netamt - @p3, " &
                           "bmn_saletaxch = bmn_saletaxch - @p4, bmn_saletaxcr = bmn_saletaxcr - @p5 WHERE req_no = @p0", CInt(reqNo),
                           details.Compute("SUM(bdn_totamount)", ""), details.Compute("SUM(bmn_disamt)", ""), details.Compute("SUM(bdn_amount)", ""),
                           details.Compute("SUM(bdn_saletaxch)", ""), details.Compute("SUM(bdn_saletaxcr)", ""))
                tx.Commit()
            End Using
            Return "True"
        End Function

        ''' <summary>
        ''' Requires req_no, issue number and outlet to match together, and only on an uncancelled
        ''' issue. FOR UPDATE holds the row until the caller commits. CInt throws on non-numeric
        ''' reqNo.
        ''' </summary>
        Private Function LockIssue(conn As NpgsqlConnection, tx As NpgsqlTransaction, reqNo As String, issueNo As String, outlet As String) As DataTable
            Return Db.Table(conn, tx, "SELECT bmc_refund FROM issue_master WHERE req_no = @p0 AND bm_no = @p1 AND ou_code = @p2 AND bmc_cancel = 'N' FOR UPDATE", CInt(reqNo), issueNo, outlet)
        End Function

        ''' <summary>The issue's uncancelled detail rows, of the given items only when itCodes is given.</summary>
        Private Function LockDetails(conn As NpgsqlConnection, tx As NpgsqlTransaction, reqNo As String, itCodes() As String) As DataTable
            ' qty and loose are net of returns, and returned flags any returned quantity. Command
            ' sends Nothing as DBNull, so the text[] IS NULL test selects all items. FOR UPDATE
            ' locks the rows being cancelled.
            Return Db.Table(conn, tx, "SELECT bmc_slno, itc_slno, mcc_stockable, bdn_qty - bdn_retqty AS qty, bdn_loose - bdn_retlos AS loose, bdn_totamount, bmn_disamt, bdn_amount, " &
                            "bdn_saletaxch, bdn_saletaxcr, bdn_retqty + bdn_retlos > 0 AS returned FROM issue_detail " &
                            "WHERE req_no = @p0 AND bdc_cancel = 'N' AND (@p1::text[] IS NULL OR it_code = ANY(@p1)) FOR UPDATE", CInt(reqNo), itCodes)
        End Function

        ''' <summary>Cancels the detail rows, returns their stock, and their discount to the limit.</summary>
        Private Sub CancelDetails(conn As NpgsqlConnection, tx As NpgsqlTransaction, details As DataTable, limitNo As String)
            For Each d As DataRow In details.Rows
                ' Only stockable rows with a batch serial get stock back, and only the unreturned
                ' part: issued 5, returned 2 puts 3 back.
                If d("mcc_stockable") = "Y" AndAlso Not IsDBNull(d("itc_slno")) Then
                    Db.Execute(conn, tx, "UPDATE stock SET itn_qty = itn_qty + @p1, itn_loose = itn_loose + @p2 WHERE itc_slno = @p0", d("itc_slno"), d("qty"), d("loose"))
                End If
                Db.Execute(conn, tx, "UPDATE issue_detail SET bdc_cancel = 'Y' WHERE bmc_slno = @p0", d("bmc_slno"))
            Next
            ' Reverses SaveIssueToPatient's limit booking for just the cancelled rows by
            ' subtracting their discount sum.
            If Not String.IsNullOrEmpty(limitNo) Then
                Db.Execute(conn, tx, "UPDATE disc_limit SET used_amt = used_amt - @p1 WHERE limit_no = @p0", limitNo, details.Compute("SUM(bmn_disamt)", ""))
            End If
        End Sub

        ''' <summary>
        ''' Takes the quantity from the batch, breaking whole units into loose ones when the loose
        ''' stock is short; a batch without enough stock breaks the rule.
        ''' </summary>
        Private Sub TakeStock(conn As NpgsqlConnection, tx As NpgsqlTransaction, itcSlno As Integer, qty As Integer, loose As Integer, breakQty As Integer, batchNo As String)
            ' Locks the batch row so concurrent issues from it take stock one after another.
            Dim stock As DataTable = Db.Table(conn, tx, "SELECT itn_qty, itn_loose FROM stock WHERE itc_slno = @p0 FOR UPDATE", itcSlno)
            If stock.Rows.Count = 0 Then Throw Db.Rule("Stock Not Available for batch " & batchNo)
            ' Subtracts first, then repairs a negative loose count. For example, stock 10 units
            ' and 3 loose, taking 2 units and 5 loose, gives 8 and -2.
            Dim newQty As Integer = stock.Rows(0)("itn_qty") - qty
            Dim newLoose As Integer = stock.Rows(0)("itn_loose") - loose
            If newLoose < 0 AndAlso breakQty > 0 Then
                ' Opens just enough whole units to cover the shortfall. With a break quantity of
                ' 10, -2 needs ceil(0.2) = 1 unit, leaving 7 units and 8 loose. A shortfall of 25
                ' needs 3 units.
                Dim units As Integer = CInt(Math.Ceiling(-newLoose / breakQty))
                newQty -= units
                newLoose += units * breakQty
            End If
            ' Still negative means the batch cannot cover the request; a break quantity of 0 with
            ' short loose stock lands here too.
            If newQty < 0 OrElse newLoose < 0 Then Throw Db.Rule("Stock Not Available for batch " & batchNo)
            ' Writes the computed remainders, not increments, which is why the row was locked on
            ' read.
            Db.Execute(conn, tx, "UPDATE stock SET itn_qty = @p1, itn_loose = @p2 WHERE itc_slno = @p0", itcSlno, newQty, newLoose)
        End Sub

    End Class

End Namespace
