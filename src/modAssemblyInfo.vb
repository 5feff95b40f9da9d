''' <summary>
''' The program's version, product and company, as its assembly gives them, for the About box.
''' </summary>
Module modAssemblyInfo

    Public Function GetVersion() As String
        Return My.Application.Info.Version.ToString()
    End Function

    Public Function GetProductName() As String
        Return My.Application.Info.ProductName
    End Function

    Public Function GetCompanyName() As String
        Return My.Application.Info.CompanyName
    End Function

End Module
