''' <summary>Rules of global1 that receipts and reports print with, needing no database.</summary>
<Collection("Brivaria")>
Public Class GlobalTests
    <Fact>
    Public Sub AmountInWordsAsReceiptsPrintIt()
        Assert.Equal("One Thousand Two Hundred Fifty", AmountInWords("1250"))
    End Sub

    <Fact>
    Public Sub NamesAndAddressesPrintWithSingleSpacesAndEveryDigit()
        Assert.Equal("House 12/A, East street", RemoveDoubleSpace("House  12/A,   East street"))
    End Sub
End Class
