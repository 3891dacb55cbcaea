Namespace Global.Bitcoin.CoinBase
    ''' <summary>
    ''' The spot-rate answer, e.g. {"amount":"600.00","currency":"USD"}.
    ''' </summary>
    Public Class SpotPrice
        Public amount As String
    End Class
End Namespace

Namespace Global.Bitcoin.MultiBitcoin
    ''' <summary>
    ''' The multi-address answer, e.g. {"addresses":[{"address":"...","final_balance":150000000}]}.
    ''' </summary>
    Public Class Bitcoin
        Public addresses As List(Of Address)
    End Class

    Public Class Address
        Public final_balance As Long
    End Class
End Namespace
