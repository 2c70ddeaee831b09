''' <summary>
''' Cash tender box shown by CashCollectionBox: the input box (Form43), whose Label1 holds the
''' amount still to collect and Text1 the amount handed over. OK returns Text1 through
''' inputbox1Result; Cancel sets CnclChck, which ends the collection loop in Form1.MoneyCollection.
''' </summary>
Friend Class CashCollection
    Inherits Form43

    Public Sub New()
        MyBase.New()
        Name = "CashCollection"
        Text = "Cash Collection"
        Text1.TextAlign = HorizontalAlignment.Right
    End Sub
End Class
