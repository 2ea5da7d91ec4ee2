Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Stock lookups for issuing items from an outlet: batch-level rows for one item, and
    ''' item-level search results.
    ''' </summary>
    Public Class DepartmentIssueBLL

        ''' <summary>
        ''' The item's unexpired batches with stock in the outlet, first expiring first.
        ''' </summary>
        Public Function GetBatchDetailsForMedicine(itCode As String, outlet As String) As DataTable
            ' Comparing with current_date keeps batches that expire today. A batch qualifies with
            ' either whole units or loose pieces left. Sorting by expiry, then by itc_slno, puts
            ' the batch that expires first at the top. The LEFT JOIN with COALESCE gives a batch
            ' without a tax code '' and zero rates. ITC_SLNO, returned as text, is the serial that
            ' SaveIssueToPatient converts with CInt to take stock from the chosen batch.
            Return Db.Table(
                "SELECT s.itc_batchno AS ""ITC_BATCHNO"", to_char(s.itd_expdate, 'DD/MM/YYYY') AS ""ITD_EXPDATE"", s.itn_prate AS ""ITN_PRATE"", " &
                "       s.itc_purtype AS ""ITC_PURTYPE"", s.itc_mrptype AS ""ITC_MRPTYPE"", s.itn_strip AS ""ITN_STRIP"", s.su_code AS ""SU_CODE"", " &
                "       s.itn_pack AS ""ITN_PACK"", COALESCE(s.tx_code, '') AS ""TX_CODE"", COALESCE(t.txn_salper, 0) AS ""TXN_SALPER"", " &
                "       COALESCE(t.txn_cessper, 0) AS ""TXN_CESSPER"", COALESCE(t.txc_desc, '') AS ""TXC_DESC"", to_char(s.itd_docdt, 'DD/MM/YYYY') AS ""ITD_DOCDT"", " &
                "       s.itc_docno AS ""ITC_DOCNO"", s.itc_doctype AS ""ITC_DOCTYPE"", s.itn_qty AS ""ITN_QTY"", s.itc_slno::text AS ""ITC_SLNO"", " &
                "       s.itn_loose AS ""ITN_LOOSE"", s.itn_mrp AS ""ITN_MRP"" " &
                "FROM stock s LEFT JOIN tax t ON t.tx_code = s.tx_code " &
                "WHERE s.it_code = @p0 AND s.ou_code = @p1 AND s.itd_expdate >= current_date AND (s.itn_qty > 0 OR s.itn_loose > 0) " &
                "ORDER BY s.itd_expdate, s.itc_slno", itCode, outlet)
        End Function


        ''' <summary>The items whose name holds the text and that the outlet has stock of, with what the entry row needs.</summary>
        Public Function SearchMedicine(prefix As String, outlet As String) As DataTable
            ' The inner join to stock drops items with no batch in stock at the outlet. QOH adds
            ' up whole units across the qualifying batches, and ITN_MRP is the highest MRP among
            ' them. Unlike GetBatchDetailsForMedicine, expired batches count here. Tax comes from
            ' the item's own tax code rather than a batch's.
            Return Db.Table(
                "SELECT i.it_code AS ""IT_CODE"", i.itc_desc AS ""ITC_DESC"", SUM(s.itn_qty) AS ""QOH"", i.mcc_stockable AS ""MCC_STOCKABLE"", " &
                "       i.mcc_batchrqd AS ""MCC_BATCHRQD"", i.pbc_itc_breakable AS ""PBC_ITC_BREAKABLE"", i.pbn_itn_breakqty AS ""PBN_ITN_BREAKQTY"", " &
                "       MAX(s.itn_mrp) AS ""ITN_MRP"", COALESCE(i.tx_code, '') AS ""TX_CODE"", COALESCE(t.txc_desc, '') AS ""TXC_DESC"", " &
                "       COALESCE(t.txn_salper, 0) AS ""TXN_SALPER"", COALESCE(t.txn_cessper, 0) AS ""TXN_CESSPER"" " &
                "FROM item i JOIN stock s ON s.it_code = i.it_code LEFT JOIN tax t ON t.tx_code = i.tx_code " &
                "WHERE s.ou_code = @p1 AND (s.itn_qty > 0 OR s.itn_loose > 0) AND i.itc_desc ILIKE '%' || @p0 || '%' " &
                "GROUP BY i.it_code, t.tx_code ORDER BY i.itc_desc LIMIT 20", prefix, outlet)
        End Function

    End Class

End Namespace
