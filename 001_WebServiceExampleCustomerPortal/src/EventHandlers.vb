''' <summary>
''' Completion callbacks take the sender and the matching args type; Result on those args throws
''' if the call failed, so test e.Error first.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub CustomerCreateCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerCreateCompletedEventArgs)

''' <summary>
''' The GeneratedCode attribute only records the name and version of the tool that produced each
''' declaration. It changes nothing at run time, and analysis tools use it to treat the type as
''' generated code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub CustomerUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerUpdateCompletedEventArgs)

''' <summary>
''' The handlers differ only in the type of their second parameter. That type ties each handler to
''' the completion of the operation its name starts with, here CustomerGet.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub CustomerGetCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerGetCompletedEventArgs)

''' <summary>
''' Here, as in every handler, sender is typed Object. A handler shared by several proxies must cast
''' it before using it as a proxy.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub DoCommandCompletedEventHandler(ByVal sender As Object, ByVal e As DoCommandCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub CustomerGetListCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerGetListCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub CustomerGetLicenseSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerGetLicenseSummaryCompletedEventArgs)

''' <summary>
''' The three GetPriceForInternal...Users handlers from here on cover full, thoroughfare and PostZon
''' address users. Each takes its own args type, although the signatures have the same shape.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub GetPriceForInternalFullAddressUsersCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceForInternalFullAddressUsersCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub GetPriceForInternalThoroughfareAddressUsersCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceForInternalThoroughfareAddressUsersCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub GetPriceForInternalPostzonAddressUsersCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceForInternalPostzonAddressUsersCompletedEventArgs)

''' <summary>
''' Credit packs for internal full-address use have their own price handler, separate from the
''' per-user ones above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub GetPriceForInternalFullAddressCreditPacksCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceForInternalFullAddressCreditPacksCompletedEventArgs)

''' <summary>
''' The PurchaseInternal handlers mirror the internal price handlers above: one for credit packs,
''' then one each for full, thoroughfare and PostZon users.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub PurchaseInternalCreditPacksCompletedEventHandler(ByVal sender As Object, ByVal e As PurchaseInternalCreditPacksCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub PurchaseInternalFullUsersCompletedEventHandler(ByVal sender As Object, ByVal e As PurchaseInternalFullUsersCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub PurchaseInternalThoroughfareUsersCompletedEventHandler(ByVal sender As Object, ByVal e As PurchaseInternalThoroughfareUsersCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub PurchaseInternalPostZonUsersCompletedEventHandler(ByVal sender As Object, ByVal e As PurchaseInternalPostZonUsersCompletedEventArgs)

''' <summary>
''' The web-use price handlers, one per address kind, cover credit packs only; this file has no
''' per-user web handlers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub GetPriceForWebFullAddressCreditPacksCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceForWebFullAddressCreditPacksCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub GetPriceForWebThoroughfareAddressCreditPacksCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceForWebThoroughfareAddressCreditPacksCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub GetPriceForWebPostZonAddressCreditPacksCompletedEventHandler(ByVal sender As Object, ByVal e As GetPriceForWebPostZonAddressCreditPacksCompletedEventArgs)

''' <summary>
''' The web purchases, one per address kind, match the three web price handlers above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub PurchaseWebFullCreditPacksCompletedEventHandler(ByVal sender As Object, ByVal e As PurchaseWebFullCreditPacksCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub PurchaseWebThoroughfareCreditPacksCompletedEventHandler(ByVal sender As Object, ByVal e As PurchaseWebThoroughfareCreditPacksCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub PurchaseWebPostZonCreditPacksCompletedEventHandler(ByVal sender As Object, ByVal e As PurchaseWebPostZonCreditPacksCompletedEventArgs)

''' <summary>
''' This completion handler is for the adjacent-postcode-areas call. Besides DoCommand, it is the
''' only handler here outside the customer, price and purchase groups.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
Public Delegate Sub GetAdjacentPostcodeAreasCompletedEventHandler(ByVal sender As Object, ByVal e As GetAdjacentPostcodeAreasCompletedEventArgs)
