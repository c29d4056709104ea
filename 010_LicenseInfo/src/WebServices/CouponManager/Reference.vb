' Declares the types a client uses with a coupon web service. These are an XML-serializable enum
' of licensing schemes and four event-handler delegates, each pairing a sender with its own
' completed-event-args type, through which asynchronous call results reach subscribers.
Imports System.Web.Services

Namespace WebServices.CouponManager
    
    ''' <summary>
    ''' XmlSerializer writes these members by name under the stated XML namespace. Renaming or
    ''' respelling one changes the text sent to and accepted from the service, while reordering only
    ''' shifts the underlying numbers.
    ''' </summary>
    <Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/Coupons")>  _
    Public Enum LisenceScheme
        
        '''<remarks/>
        SoftwareKey
        
        '''<remarks/>
        Software_Passport
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCouponsInfoPathCompletedEventHandler(ByVal sender As Object, ByVal e As GetCouponsInfoPathCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub LoadCouponsValueCompletedEventHandler(ByVal sender As Object, ByVal e As LoadCouponsValueCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub QueryCouponCompletedEventHandler(ByVal sender As Object, ByVal e As QueryCouponCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub QueryCoupon_ACompletedEventHandler(ByVal sender As Object, ByVal e As QueryCoupon_ACompletedEventArgs)
    
End Namespace
