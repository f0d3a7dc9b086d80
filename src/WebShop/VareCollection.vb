Namespace WebShop
Public Class VareCollection
    Inherits System.Collections.ObjectModel.Collection(Of Vare)

    'Fylder samlingen med alle varer fra tabellen vare
    Public Sub hentVarer()
        Dim DataClass As New SQLDataClass
        For Each række As DataRow In DataClass.getDataTable("SELECT vareID, varenavn, varebeskrivelse, varepris FROM vare ORDER BY vareID").Rows
            Dim enVare As New Vare
            enVare.vareid = CInt(række("vareid"))
            enVare.varenavn = CStr(række("varenavn"))
            enVare.varebeskrivelse = CStr(række("varebeskrivelse"))
            enVare.varepris = CDec(række("varepris"))
            Add(enVare)
        Next
    End Sub

    'Finder varen med det givne nummer, Nothing hvis ingen har det
    Public Function findVareFraVareID(ByVal vareid As Integer) As Vare
        For Each enVare As Vare In Me
            If enVare.vareid = vareid Then Return enVare
        Next
        Return Nothing
    End Function

End Class
End Namespace
