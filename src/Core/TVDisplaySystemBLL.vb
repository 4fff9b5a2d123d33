Namespace Cylaza.Mediware.CAS.Core

    Public Class TVDisplaySystemBLL

        Public Function GetDISPDetails(ByVal ip As String) As DataTable
            ' An IP with no registered display returns zero rows.
            Return RunQuery("SELECT TDN_SLNO, MH_CODE FROM TV_DISPLAY WHERE TDN_IP = @p0", ip)
        End Function

        Public Function LoadTVMessages(ByVal filter As String) As DataTable
            ' An empty filter gives the pattern '%%', which matches every non-null TM_TEXT.
            Return RunQuery("SELECT * FROM TV_MESSAGE WHERE TM_TEXT LIKE '%' || @p0 || '%' ORDER BY TM_SLNO", filter)
        End Function

        Public Function getNextPBToken(ByVal type As String, ByVal ouCode As String) As Integer
            ' Counts only today's rows for this type and OU. With no rows the result is 0+1=1;
            ' with numbers 1 and 2 stored it is 3.
            Return RunQuery("SELECT COALESCE(MAX(PBT_NO), 0) + 1 FROM PB_TOKEN WHERE PBT_TYPE = @p0 AND PBT_OUCODE = @p1 AND PBT_DATETIME::date = CURRENT_DATE", type, ouCode).Rows(0)(0)
        End Function

        Public Sub InsertPBToken(ByVal type As String, ByVal number As Integer, ByVal ouCode As String)
            ' LOCALTIMESTAMP stamps the database's local time, so getNextPBToken's CURRENT_DATE
            ' filter counts the row on the database's date.
            RunQuery("INSERT INTO PB_TOKEN (PBT_TYPE, PBT_NO, PBT_OUCODE, PBT_DATETIME) VALUES (@p0, @p1, @p2, LOCALTIMESTAMP)", type, number, ouCode)
        End Sub

    End Class

End Namespace
