Imports OfficeOpenXml

Partial Module report1

    Public Sub NGControllerRFSummarySheet(ByVal pck As ExcelPackage)
        Throw New NotImplementedException("issue 8")
    End Sub

End Module
