' Pieces of the CouponsManager web reference that no kept file holds: the wire enum LisenceScheme
' (as in 010's copy of the reference) and the proxy's *CompletedEventHandler delegates.
Namespace WebServices.CouponsManager

    <Serializable(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons")> _
    Public Enum LisenceScheme
        SoftwareKey
        Software_Passport
    End Enum

    Public Delegate Sub QueryCouponCompletedEventHandler(ByVal sender As Object, ByVal e As QueryCouponCompletedEventArgs)
    Public Delegate Sub GetCouponsInfoPathCompletedEventHandler(ByVal sender As Object, ByVal e As GetCouponsInfoPathCompletedEventArgs)
    Public Delegate Sub LoadCouponsValueCompletedEventHandler(ByVal sender As Object, ByVal e As LoadCouponsValueCompletedEventArgs)
    Public Delegate Sub QueryCoupon_ACompletedEventHandler(ByVal sender As Object, ByVal e As QueryCoupon_ACompletedEventArgs)

End Namespace
