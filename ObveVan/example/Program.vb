' The ObveVan library's example: prints each IATA code given on the command line with its country
' code from NavWebServices.GetCountryCode.
Module Program
    Sub Main(ByVal args As String())
        For Each code In args
            Console.WriteLine(code & " " & ObveVan.NavWebServices.GetCountryCode(code))
        Next
    End Sub
End Module
