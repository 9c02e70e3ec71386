' Module-wide state shared by the database code: the command timeout in seconds for every select
' in DiverseDatabase, the last transaction started, the last SQL sent, and the default connection
' used when no connection is passed.
Namespace Database
    Public Module ModDatabase
        Public gCommandTimeout As Integer = 500
        Public gPendingTransaction As System.Data.SqlClient.SqlTransaction
        Public gPendingSql As String = ""
        Public gFaultText As String
        Public gConnection As ALDETOR_DBConnection

        Sub AddStr(ByRef pString As String, pStringToAdd As String)
            pString = pString & pStringToAdd & ControlChars.NewLine
        End Sub

        Public Const c_RECORD_GEWIJZIGD As String = "De gegevens welke u aan het wijzigen bent zijn ondertussen gewijzigd door iemand anders." & vbCrLf & "Uw wijzigingen worden niet bewaard."
    End Module
End Namespace
