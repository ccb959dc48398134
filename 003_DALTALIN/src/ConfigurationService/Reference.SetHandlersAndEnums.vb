Option Strict On
Option Explicit On


Namespace ConfigurationService
    
    ''' <summary>
    ''' Each delegate in this file is the signature of a completion event. A handler must take an
    ''' Object sender and exactly the listed argument type, or a wider one. Option Strict On still
    ''' allows relaxed delegate conversion that widens a parameter, but it rejects a handler whose e
    ''' parameter is narrower.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetDestinationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetDestinationsCompletedEventArgs)
    
    ''' <summary>
    ''' GetVersion completes through its own delegate type, separate from
    ''' GetDestinationsCompletedEventHandler above. Delegate types match by name, not by shape, so
    ''' an instance of one cannot be assigned to a variable or event of the other, even where the
    ''' parameter lists would line up.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)
    
    ''' <summary>
    ''' SaveTimer is the only callback in this file whose completion uses the plain
    ''' AsyncCompletedEventArgs. It delivers no result value, so a handler learns of failure only
    ''' through e.Error and of cancellation only through e.Cancelled. Nothing here raises that
    ''' error, so the handler must check both itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveTimerCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' The three Start...Timer callbacks each carry their own argument type. One handler can serve
    ''' catalog, contractor and system timers only if it declares e as Object, and then it must test
    ''' the runtime type before reading any result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub StartCatalogTimerCompletedEventHandler(ByVal sender As Object, ByVal e As StartCatalogTimerCompletedEventArgs)
    
    ''' <summary>
    ''' When this event is raised, each attached handler runs in the order AddHandler added it, on
    ''' whichever thread invokes the delegate. If one handler throws, the handlers after it do not
    ''' run and the exception returns to the code that raised the event, so a handler should catch
    ''' its own failures.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub StartContractorTimerCompletedEventHandler(ByVal sender As Object, ByVal e As StartContractorTimerCompletedEventArgs)
    
    ''' <summary>
    ''' StartSystemTimer names its own e type, apart from SaveTimer's plain AsyncCompletedEventArgs.
    ''' Like every delegate here it is a Sub, so a handler cannot return a value to the raiser;
    ''' anything it learns must be stored by the handler itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub StartSystemTimerCompletedEventHandler(ByVal sender As Object, ByVal e As StartSystemTimerCompletedEventArgs)
    
    ''' <summary>
    ''' GetSalesChannelContractors and GetSalesChannelContractorsData complete through different
    ''' argument types. A handler written for one does not compile against the other's event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetSalesChannelContractorsCompletedEventHandler(ByVal sender As Object, ByVal e As GetSalesChannelContractorsCompletedEventArgs)
    
    ''' <summary>
    ''' Under Option Strict On, sender arrives as Object and needs DirectCast or TryCast before any
    ''' member of the calling client can be used. TryCast gives Nothing when sender is some other
    ''' type, and a handler shared between sources has to test for that.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetSalesChannelContractorsDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetSalesChannelContractorsDataCompletedEventArgs)
    
    ''' <summary>
    ''' A lambda such as Sub(s, e) assigned to this delegate type takes s as Object and e as
    ''' GetMessagesCompletedEventArgs from the signature here. Option Strict On therefore needs no
    ''' explicit parameter types on it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetMessagesCompletedEventHandler(ByVal sender As Object, ByVal e As GetMessagesCompletedEventArgs)
    
    ''' <summary>
    ''' GetNotifications and GetMessages are separate callbacks with separate e types. A lambda
    ''' attached with AddHandler cannot be detached by writing the same lambda again in
    ''' RemoveHandler, because each lambda expression makes a new delegate that compares unequal.
    ''' Keep the delegate in a variable and remove that.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetNotificationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetNotificationsCompletedEventArgs)
    
    ''' <summary>
    ''' VB relaxed delegate conversion also accepts a handler with no parameters at all, such as Sub
    ''' OnSaved(). Such a handler can no longer see sender or e, and so it loses everything the
    ''' SaveMessage completion carries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveMessageCompletedEventHandler(ByVal sender As Object, ByVal e As SaveMessageCompletedEventArgs)
    
    ''' <summary>
    ''' This is the single-plugin lookup, and the next delegate is the list lookup; they differ only
    ''' by the trailing "s". Calling AddHandler twice with the same method on a default event
    ''' combines it into the invocation list twice, so it runs twice per completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetPluginCompletedEventHandler(ByVal sender As Object, ByVal e As GetPluginCompletedEventArgs)
    
    ''' <summary>
    ''' Removing a handler that is not in the list leaves the list unchanged and raises no error,
    ''' because Delegate.Remove then returns the source list. When a method was added twice, one
    ''' removal takes out only its last occurrence.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetPluginsCompletedEventHandler(ByVal sender As Object, ByVal e As GetPluginsCompletedEventArgs)
    
    ''' <summary>
    ''' An instance method attached as a SavePlugin handler holds a reference to its object. The
    ''' object stays reachable for as long as the event source keeps the delegate, so a subscriber
    ''' that is about to be discarded should detach first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SavePluginCompletedEventHandler(ByVal sender As Object, ByVal e As SavePluginCompletedEventArgs)
    
    ''' <summary>
    ''' The single point-of-sale lookup, the lookup by device id and the list call below each have
    ''' their own argument type. Their handlers are not interchangeable, even though all three
    ''' return point-of-sale data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetPointOfSaleCompletedEventHandler(ByVal sender As Object, ByVal e As GetPointOfSaleCompletedEventArgs)
    
    ''' <summary>
    ''' A handler declared with e As Object can be attached here and to the two neighbouring
    ''' point-of-sale callbacks through widening. It must then branch with If TypeOf e Is
    ''' GetPointOfSaleByDeviceIdCompletedEventArgs, and so on for the others, before casting and
    ''' reading anything.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetPointOfSaleByDeviceIdCompletedEventHandler(ByVal sender As Object, ByVal e As GetPointOfSaleByDeviceIdCompletedEventArgs)
    
    ''' <summary>
    ''' The list variant of the point-of-sale lookup. The delegate is Public and declared directly
    ''' in the namespace, so code outside it refers to it with the ConfigurationService qualifier or
    ''' through an Imports of that namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetPointOfSalesCompletedEventHandler(ByVal sender As Object, ByVal e As GetPointOfSalesCompletedEventArgs)
    
    ''' <summary>
    ''' GeneratedCodeAttribute here is metadata only and changes nothing at run time. Code-analysis
    ''' tools commonly use it to skip the type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SavePointOfSaleCompletedEventHandler(ByVal sender As Object, ByVal e As SavePointOfSaleCompletedEventArgs)
    
    ''' <summary>
    ''' When one method handles GetTxLogMessages completions from several client instances, sender
    ''' is what tells them apart. Compare it with Is against each instance before deciding which
    ''' caller's state to update.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetTxLogMessagesCompletedEventHandler(ByVal sender As Object, ByVal e As GetTxLogMessagesCompletedEventArgs)
    
    ''' <summary>
    ''' GetIdentificationIssuers and GetIdentificationIssuer differ by one letter but use different
    ''' argument types. Attaching the wrong handler is a compile error, not a runtime mismatch.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetIdentificationIssuersCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationIssuersCompletedEventArgs)
    
    ''' <summary>
    ''' A method attached with a Handles clause on a WithEvents field must still fit this delegate
    ''' under the relaxed rules: e must be GetIdentificationIssuerCompletedEventArgs or a wider
    ''' type, or both parameters must be left out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetIdentificationIssuerCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationIssuerCompletedEventArgs)
    
    ''' <summary>
    ''' A Shared method can also serve as a SaveIdentificationIssuer handler. The delegate then has
    ''' no target object, and the handler reaches the calling client only through sender.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveIdentificationIssuerCompletedEventHandler(ByVal sender As Object, ByVal e As SaveIdentificationIssuerCompletedEventArgs)
    
    ''' <summary>
    ''' GetIdentificationTypes is the plural partner of GetIdentificationType on the next delegate,
    ''' and the two are separate delegate types. Confirm which event you are wiring before reusing a
    ''' handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetIdentificationTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationTypesCompletedEventArgs)
    
    ''' <summary>
    ''' Both parameters are ByVal, so assigning a different value to sender or e inside a handler
    ''' changes only that handler's local copy. The raiser and the handlers that run later do not
    ''' see it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetIdentificationTypeCompletedEventHandler(ByVal sender As Object, ByVal e As GetIdentificationTypeCompletedEventArgs)
    
    ''' <summary>
    ''' Raising code that invokes a delegate variable of this type directly throws
    ''' NullReferenceException when the variable is Nothing. RaiseEvent on an event with no handlers
    ''' simply does nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveIdentificationTypeCompletedEventHandler(ByVal sender As Object, ByVal e As SaveIdentificationTypeCompletedEventArgs)
    
    ''' <summary>
    ''' ImportContractorData completes through its own type, separate from SaveContractor further
    ''' down. Invocation is synchronous, so a slow handler holds up the raiser and every handler
    ''' queued after it until it returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub ImportContractorDataCompletedEventHandler(ByVal sender As Object, ByVal e As ImportContractorDataCompletedEventArgs)
    
    ''' <summary>
    ''' This delegate carries the single-organization lookup, and the next carries the list. They
    ''' are distinct types even though the names differ by one letter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrganizationCompletedEventArgs)
    
    ''' <summary>
    ''' If this delegate is given an Async Sub lambda, the raiser carries on once the lambda reaches
    ''' its first Await. Exceptions thrown after that point do not reach the raiser, so the lambda
    ''' must handle them itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetOrganizationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrganizationsCompletedEventArgs)
    
    ''' <summary>
    ''' SaveOrganization has its own delegate type. Because handler parameter types may be wider
    ''' than e, a method written with e As Object compiles here, but it must check e's runtime type
    ''' before reading any result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As SaveOrganizationCompletedEventArgs)
    
    ''' <summary>
    ''' This is the read side of the catalog invitation list; the write side,
    ''' SetInvitedOrganizationsOfCatalog, has its own delegate further down. Reading the list and
    ''' saving it therefore need separate handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetInvitedOrganizationsOfCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvitedOrganizationsOfCatalogCompletedEventArgs)
    
    ''' <summary>
    ''' This is the first of three organization assignment callbacks, for sales channels,
    ''' contractors and destinations. Each declares a different e type, so each needs a handler that
    ''' matches it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedSalesChannelsOfOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedSalesChannelsOfOrganizationCompletedEventArgs)
    
    ''' <summary>
    ''' The same verb appears with other owners: SetAssignedContractorsOfDestination and
    ''' SetAssignedContractorsOfIdentificationType follow later. Each owner has its own delegate
    ''' type, so match the owner in the name as well as the verb.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedContractorsOfOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedContractorsOfOrganizationCompletedEventArgs)
    
    ''' <summary>
    ''' The three organization assignment events are separate, and nothing in these declarations
    ''' relates their completions. Code that must act only after all three have finished has to
    ''' track each completion itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedDestinationsOfOrganizationCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedDestinationsOfOrganizationCompletedEventArgs)
    
    ''' <summary>
    ''' SaveClientGroup and SaveClientGroupType on the next delegate differ by one word and name
    ''' different e types. Check which event is being wired.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveClientGroupCompletedEventHandler(ByVal sender As Object, ByVal e As SaveClientGroupCompletedEventArgs)
    
    ''' <summary>
    ''' This delegate is for the client group type, not a client group itself; see
    ''' SaveClientGroupCompletedEventHandler just above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveClientGroupTypeCompletedEventHandler(ByVal sender As Object, ByVal e As SaveClientGroupTypeCompletedEventArgs)
    
    ''' <summary>
    ''' This is the only assignment callback in this file whose owner is a client group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedClientsOfClientGroupCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedClientsOfClientGroupCompletedEventArgs)
    
    ''' <summary>
    ''' SaveUser appears before GetUser and GetUsers here. Declaration order has no effect on
    ''' behaviour or on when any event fires.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveUserCompletedEventHandler(ByVal sender As Object, ByVal e As SaveUserCompletedEventArgs)
    
    ''' <summary>
    ''' GetUser is the single-user lookup; GetUsers follows with its own type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetUserCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserCompletedEventArgs)
    
    ''' <summary>
    ''' GetUsers is the list counterpart of GetUser, and the two are separate delegate types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetUsersCompletedEventHandler(ByVal sender As Object, ByVal e As GetUsersCompletedEventArgs)
    
    ''' <summary>
    ''' SaveContractor and ImportContractorData both concern contractors but complete through
    ''' different delegate types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveContractorCompletedEventHandler(ByVal sender As Object, ByVal e As SaveContractorCompletedEventArgs)
    
    ''' <summary>
    ''' Here destination catalogs own catalogs. In SetAssignedDestinationCatalogsOfSalesChannel and
    ''' SetAssignedCatalogsOfSalesChannel, sales channels are the owner instead. The words swap
    ''' roles, and each combination has its own delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedCatalogsOfDestinationCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedCatalogsOfDestinationCatalogCompletedEventArgs)
    
    ''' <summary>
    ''' SaveDestinationCatalog is separate from SaveDestination and SaveCatalog further down, and
    ''' each of the three names its own e type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveDestinationCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As SaveDestinationCatalogCompletedEventArgs)
    
    ''' <summary>
    ''' This is the write side of the invitation list read through GetInvitedOrganizationsOfCatalog
    ''' above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetInvitedOrganizationsOfCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As SetInvitedOrganizationsOfCatalogCompletedEventArgs)
    
    ''' <summary>
    ''' Plugins are assigned to contractors here and to destinations through
    ''' SetAssignedPluginsOfDestination. The two delegates are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedPluginsOfContractorCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedPluginsOfContractorCompletedEventArgs)
    
    ''' <summary>
    ''' SaveSalesChannel has its own e type. An instance of another Save delegate cannot be stored
    ''' in a variable of this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveSalesChannelCompletedEventHandler(ByVal sender As Object, ByVal e As SaveSalesChannelCompletedEventArgs)
    
    ''' <summary>
    ''' Here a sales channel owns destination catalogs. Compare
    ''' SetAssignedCatalogsOfDestinationCatalog, where a destination catalog owns catalogs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedDestinationCatalogsOfSalesChannelCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedDestinationCatalogsOfSalesChannelCompletedEventArgs)
    
    ''' <summary>
    ''' This callback, for a single sales channel, and the next, for several sales channels, differ
    ''' only by a trailing "s" and use distinct argument types. Check which one an event belongs to
    ''' before wiring a handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedSalesChannelsOfSalesChannelCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedSalesChannelsOfSalesChannelCompletedEventArgs)
    
    ''' <summary>
    ''' This is one of five SetAssignedSalesChannelsOf... delegates in this file, whose owners are
    ''' Organization, SalesChannel, SalesChannels, Catalog and Destination. Each names a different e
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedSalesChannelsOfSalesChannelsCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedSalesChannelsOfSalesChannelsCompletedEventArgs)
    
    ''' <summary>
    ''' GetSalesChannel is the single lookup; GetSalesChannels follows with its own type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetSalesChannelCompletedEventHandler(ByVal sender As Object, ByVal e As GetSalesChannelCompletedEventArgs)
    
    ''' <summary>
    ''' GetSalesChannels is the list counterpart of GetSalesChannel, and the two are separate
    ''' delegate types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetSalesChannelsCompletedEventHandler(ByVal sender As Object, ByVal e As GetSalesChannelsCompletedEventArgs)
    
    ''' <summary>
    ''' SetAssignedCatalogsOfSalesChannel and SetAssignedSalesChannelsOfCatalog on the next delegate
    ''' link the same two kinds of record from opposite ends. They are distinct callbacks with
    ''' distinct e types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedCatalogsOfSalesChannelCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedCatalogsOfSalesChannelCompletedEventArgs)
    
    ''' <summary>
    ''' This is the reverse of the delegate above: the catalog is the owner and sales channels are
    ''' the assigned items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedSalesChannelsOfCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedSalesChannelsOfCatalogCompletedEventArgs)
    
    ''' <summary>
    ''' This is the destination-owned member of the SetAssignedSalesChannelsOf... group; see the
    ''' note on the plural sales-channel delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedSalesChannelsOfDestinationCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedSalesChannelsOfDestinationCompletedEventArgs)
    
    ''' <summary>
    ''' Contractors are assigned to a destination here. The organization and identification-type
    ''' variants have their own delegates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedContractorsOfDestinationCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedContractorsOfDestinationCompletedEventArgs)
    
    ''' <summary>
    ''' SaveCatalog and SaveCatalogData on the next delegate name different e types. A handler for
    ''' one is not a handler for the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As SaveCatalogCompletedEventArgs)
    
    ''' <summary>
    ''' This delegate is the data variant of the catalog save; see SaveCatalogCompletedEventHandler
    ''' just above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveCatalogDataCompletedEventHandler(ByVal sender As Object, ByVal e As SaveCatalogDataCompletedEventArgs)
    
    ''' <summary>
    ''' SaveDestination is separate from SaveDestinationCatalog above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveDestinationCompletedEventHandler(ByVal sender As Object, ByVal e As SaveDestinationCompletedEventArgs)
    
    ''' <summary>
    ''' SaveClientProperties has its own delegate type, distinct from the client group saves.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveClientPropertiesCompletedEventHandler(ByVal sender As Object, ByVal e As SaveClientPropertiesCompletedEventArgs)
    
    ''' <summary>
    ''' This is the first of two identification-type assignment callbacks; the next one assigns
    ''' identification issuers. They are separate types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedContractorsOfIdentificationTypeCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedContractorsOfIdentificationTypeCompletedEventArgs)
    
    ''' <summary>
    ''' Identification issuers are assigned to an identification type here. Contractors for the same
    ''' owner go through the delegate just above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventArgs)
    
    ''' <summary>
    ''' Plugins are assigned to a destination here. The contractor variant is
    ''' SetAssignedPluginsOfContractorCompletedEventHandler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SetAssignedPluginsOfDestinationCompletedEventHandler(ByVal sender As Object, ByVal e As SetAssignedPluginsOfDestinationCompletedEventArgs)
    
    ''' <summary>
    ''' Reading the public key list and saving it, on the next delegate, complete through different
    ''' types and need separate handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetPublicKeyListCompletedEventHandler(ByVal sender As Object, ByVal e As GetPublicKeyListCompletedEventArgs)
    
    ''' <summary>
    ''' SavePublicKeyList is the save side of GetPublicKeyList above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SavePublicKeyListCompletedEventHandler(ByVal sender As Object, ByVal e As SavePublicKeyListCompletedEventArgs)
    
    ''' <summary>
    ''' SaveChipType has its own e type, and a handler for it is wired only to this event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveChipTypeCompletedEventHandler(ByVal sender As Object, ByVal e As SaveChipTypeCompletedEventArgs)
    
    ''' <summary>
    ''' GetSystemTimers is the list lookup; GetSystemTimer below is the single one, and
    ''' StartSystemTimer above is separate from both. All three are distinct delegate types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetSystemTimersCompletedEventHandler(ByVal sender As Object, ByVal e As GetSystemTimersCompletedEventArgs)
    
    ''' <summary>
    ''' XmlSerializer reads and writes the enums that follow by member name, since none has an
    ''' XmlEnumAttribute. Renaming a member changes the text on the wire. Matching is
    ''' case-sensitive: PosTypeEnum uses "other" while ImplementationSubTypeEnum uses "Other".
    ''' Reordering members changes only the numeric values, never the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetSystemTimerCompletedEventHandler(ByVal sender As Object, ByVal e As GetSystemTimerCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum ImplementationSubTypeEnum
        
        '''<remarks/>
        Ski
        
        '''<remarks/>
        Parking
        
        '''<remarks/>
        Other
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum ImplementationEnum
        
        '''<remarks/>
        NO_SYSTEM
        
        '''<remarks/>
        CLASSIC_2_5
        
        '''<remarks/>
        CLASSIC_3_0
        
        '''<remarks/>
        VINAYA_3_0
        
        '''<remarks/>
        VINAYA_4
        
        '''<remarks/>
        CLASSIC_4
        
        '''<remarks/>
        EMAIL
        
        '''<remarks/>
        CLASSIC_6
        
        '''<remarks/>
        VINAYA_6
        
        '''<remarks/>
        CLASSIC_7
        
        '''<remarks/>
        CLASSIC_8
        
        '''<remarks/>
        CLASSIC_9
        
        '''<remarks/>
        CLASSIC_9_1
        
        '''<remarks/>
        ASPI_7
        
        '''<remarks/>
        ASPI_8
        
        '''<remarks/>
        ASPI_9
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Public Enum SalesChannelSharingTypeEnum
        
        '''<remarks/>
        ContactDataSharing
        
        '''<remarks/>
        SalesDataSharing
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType
        
        '''<remarks/>
        SystemEmail
        
        '''<remarks/>
        SystemUrl
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum PosTypeEnum
        
        '''<remarks/>
        AnyCashDesk
        
        '''<remarks/>
        AnyWebshop
        
        '''<remarks/>
        APS
        
        '''<remarks/>
        EasyCash
        
        '''<remarks/>
        ManualCash
        
        '''<remarks/>
        MAXXO
        
        '''<remarks/>
        OPOS
        
        '''<remarks/>
        ParkingEntryDevice
        
        '''<remarks/>
        VSM
        
        '''<remarks/>
        PPU
        
        '''<remarks/>
        Iskipass
        
        '''<remarks/>
        VWS
        
        '''<remarks/>
        MagicCube
        
        '''<remarks/>
        other
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum SystemTimerTypeEnum
        
        '''<remarks/>
        ArchiveLog
        
        '''<remarks/>
        BlockPendingOrders
        
        '''<remarks/>
        OrderRetrySystemTimer
        
        '''<remarks/>
        ConsumptionCheckSystemTimer
        
        '''<remarks/>
        UntransferredCancellationsSystemTimer
        
        '''<remarks/>
        BlockingTransferSystemTimer
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/txlogdata")>  _
    Public Enum SeverityEnum
        
        '''<remarks/>
        [Error]
        
        '''<remarks/>
        Warn
        
        '''<remarks/>
        Info
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum SystemSelectorEnum
        
        '''<remarks/>
        Primary
        
        '''<remarks/>
        Secondary
        
        '''<remarks/>
        Reference
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum SeverityTypeEnum
        
        '''<remarks/>
        Info
        
        '''<remarks/>
        Warn
        
        '''<remarks/>
        [Error]
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum UserRoleEnum
        
        '''<remarks/>
        System
        
        '''<remarks/>
        SystemOrganization
        
        '''<remarks/>
        ConfigurationReadOnly
        
        '''<remarks/>
        ClientAdmin
        
        '''<remarks/>
        Sales
        
        '''<remarks/>
        Contact
        
        '''<remarks/>
        Inventory
        
        '''<remarks/>
        Permission
        
        '''<remarks/>
        Report
        
        '''<remarks/>
        CustomerCare
        
        '''<remarks/>
        IdentificationIssuer
        
        '''<remarks/>
        AdvancedIssuer
        
        '''<remarks/>
        MarketingAdministrator
        
        '''<remarks/>
        ContractorService
        
        '''<remarks/>
        InventoryMaintenance
        
        '''<remarks/>
        PermissionTemplateMaintenance
        
        '''<remarks/>
        DataWareHouseIntegration
        
        '''<remarks/>
        PriceMetricsService
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Public Enum PluginTypeEnum
        
        '''<remarks/>
        Permission
        
        '''<remarks/>
        PriceCalculation
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Public Enum LanguageCodeEnum
        
        '''<remarks/>
        aa
        
        '''<remarks/>
        ab
        
        '''<remarks/>
        af
        
        '''<remarks/>
        af_ZA
        
        '''<remarks/>
        am
        
        '''<remarks/>
        ar
        
        '''<remarks/>
        ar_AE
        
        '''<remarks/>
        ar_BH
        
        '''<remarks/>
        ar_DZ
        
        '''<remarks/>
        ar_EG
        
        '''<remarks/>
        ar_IQ
        
        '''<remarks/>
        ar_JO
        
        '''<remarks/>
        ar_KW
        
        '''<remarks/>
        ar_LB
        
        '''<remarks/>
        ar_LY
        
        '''<remarks/>
        ar_MA
        
        '''<remarks/>
        ar_OM
        
        '''<remarks/>
        ar_QA
        
        '''<remarks/>
        ar_SA
        
        '''<remarks/>
        ar_SD
        
        '''<remarks/>
        ar_SY
        
        '''<remarks/>
        ar_TN
        
        '''<remarks/>
        ar_YE
        
        '''<remarks/>
        [as]
        
        '''<remarks/>
        ay
        
        '''<remarks/>
        az
        
        '''<remarks/>
        az_AZ_Cyrl
        
        '''<remarks/>
        az_AZ_Latn
        
        '''<remarks/>
        ba
        
        '''<remarks/>
        be
        
        '''<remarks/>
        be_BY
        
        '''<remarks/>
        bg
        
        '''<remarks/>
        bg_BG
        
        '''<remarks/>
        bh
        
        '''<remarks/>
        bi
        
        '''<remarks/>
        bn
        
        '''<remarks/>
        bo
        
        '''<remarks/>
        br
        
        '''<remarks/>
        ca
        
        '''<remarks/>
        ca_ES
        
        '''<remarks/>
        co
        
        '''<remarks/>
        cs
        
        '''<remarks/>
        cs_CZ
        
        '''<remarks/>
        cy
        
        '''<remarks/>
        da
        
        '''<remarks/>
        da_DK
        
        '''<remarks/>
        de
        
        '''<remarks/>
        de_AT
        
        '''<remarks/>
        de_CH
        
        '''<remarks/>
        de_DE
        
        '''<remarks/>
        de_LI
        
        '''<remarks/>
        de_LU
        
        '''<remarks/>
        dz
        
        '''<remarks/>
        el
        
        '''<remarks/>
        el_CY
        
        '''<remarks/>
        el_GR
        
        '''<remarks/>
        en
        
        '''<remarks/>
        en_AU
        
        '''<remarks/>
        en_BZ
        
        '''<remarks/>
        en_CA
        
        '''<remarks/>
        en_CB
        
        '''<remarks/>
        en_GB
        
        '''<remarks/>
        en_IE
        
        '''<remarks/>
        en_IN
        
        '''<remarks/>
        en_JM
        
        '''<remarks/>
        en_MT
        
        '''<remarks/>
        en_NZ
        
        '''<remarks/>
        en_PH
        
        '''<remarks/>
        en_SG
        
        '''<remarks/>
        en_TT
        
        '''<remarks/>
        en_US
        
        '''<remarks/>
        en_ZA
        
        '''<remarks/>
        en_ZW
        
        '''<remarks/>
        eo
        
        '''<remarks/>
        es
        
        '''<remarks/>
        es_AR
        
        '''<remarks/>
        es_BO
        
        '''<remarks/>
        es_CL
        
        '''<remarks/>
        es_CO
        
        '''<remarks/>
        es_CR
        
        '''<remarks/>
        es_DO
        
        '''<remarks/>
        es_EC
        
        '''<remarks/>
        es_ES
        
        '''<remarks/>
        es_GT
        
        '''<remarks/>
        es_HN
        
        '''<remarks/>
        es_MX
        
        '''<remarks/>
        es_NI
        
        '''<remarks/>
        es_PA
        
        '''<remarks/>
        es_PE
        
        '''<remarks/>
        es_PR
        
        '''<remarks/>
        es_PY
        
        '''<remarks/>
        es_SV
        
        '''<remarks/>
        es_US
        
        '''<remarks/>
        es_UY
        
        '''<remarks/>
        es_VE
        
        '''<remarks/>
        et
        
        '''<remarks/>
        et_EE
        
        '''<remarks/>
        eu
        
        '''<remarks/>
        eu_ES
        
        '''<remarks/>
        fa
        
        '''<remarks/>
        fa_IR
        
        '''<remarks/>
        fi
        
        '''<remarks/>
        fi_FI
        
        '''<remarks/>
        fj
        
        '''<remarks/>
        fo
        
        '''<remarks/>
        fo_FO
        
        '''<remarks/>
        fr
        
        '''<remarks/>
        fr_BE
        
        '''<remarks/>
        fr_CA
        
        '''<remarks/>
        fr_CH
        
        '''<remarks/>
        fr_FR
        
        '''<remarks/>
        fr_LU
        
        '''<remarks/>
        fr_MC
        
        '''<remarks/>
        fy
        
        '''<remarks/>
        ga
        
        '''<remarks/>
        ga_IE
        
        '''<remarks/>
        gd
        
        '''<remarks/>
        gl
        
        '''<remarks/>
        gl_ES
        
        '''<remarks/>
        gn
        
        '''<remarks/>
        gu
        
        '''<remarks/>
        gu_IN
        
        '''<remarks/>
        ha
        
        '''<remarks/>
        he
        
        '''<remarks/>
        he_IL
        
        '''<remarks/>
        hi
        
        '''<remarks/>
        hi_IN
        
        '''<remarks/>
        hr
        
        '''<remarks/>
        hr_HR
        
        '''<remarks/>
        hu
        
        '''<remarks/>
        hu_HU
        
        '''<remarks/>
        hy
        
        '''<remarks/>
        hy_AM
        
        '''<remarks/>
        ia
        
        '''<remarks/>
        id
        
        '''<remarks/>
        id_ID
        
        '''<remarks/>
        ie
        
        '''<remarks/>
        ik
        
        '''<remarks/>
        [in]
        
        '''<remarks/>
        in_ID
        
        '''<remarks/>
        [is]
        
        '''<remarks/>
        is_IS
        
        '''<remarks/>
        it
        
        '''<remarks/>
        it_CH
        
        '''<remarks/>
        it_IT
        
        '''<remarks/>
        iw
        
        '''<remarks/>
        iw_IL
        
        '''<remarks/>
        ja
        
        '''<remarks/>
        ja_JP
        
        '''<remarks/>
        ji
        
        '''<remarks/>
        jw
        
        '''<remarks/>
        ka
        
        '''<remarks/>
        ka_GE
        
        '''<remarks/>
        kk
        
        '''<remarks/>
        kk_KZ
        
        '''<remarks/>
        kl
        
        '''<remarks/>
        km
        
        '''<remarks/>
        kn
        
        '''<remarks/>
        kn_IN
        
        '''<remarks/>
        ko
        
        '''<remarks/>
        ko_KR
        
        '''<remarks/>
        ks
        
        '''<remarks/>
        ku
        
        '''<remarks/>
        ky
        
        '''<remarks/>
        ky_KG
        
        '''<remarks/>
        la
        
        '''<remarks/>
        ln
        
        '''<remarks/>
        lo
        
        '''<remarks/>
        lt
        
        '''<remarks/>
        lt_LT
        
        '''<remarks/>
        lv
        
        '''<remarks/>
        lv_LV
        
        '''<remarks/>
        mg
        
        '''<remarks/>
        mi
        
        '''<remarks/>
        mk
        
        '''<remarks/>
        mk_MK
        
        '''<remarks/>
        ml
        
        '''<remarks/>
        mn
        
        '''<remarks/>
        mn_MN
        
        '''<remarks/>
        mo
        
        '''<remarks/>
        mr
        
        '''<remarks/>
        mr_IN
        
        '''<remarks/>
        ms
        
        '''<remarks/>
        ms_BN
        
        '''<remarks/>
        ms_MY
        
        '''<remarks/>
        mt
        
        '''<remarks/>
        mt_MT
        
        '''<remarks/>
        my
        
        '''<remarks/>
        na
        
        '''<remarks/>
        ne
        
        '''<remarks/>
        nl
        
        '''<remarks/>
        nl_BE
        
        '''<remarks/>
        nl_NL
        
        '''<remarks/>
        no
        
        '''<remarks/>
        no_NO
        
        '''<remarks/>
        oc
        
        '''<remarks/>
        om
        
        '''<remarks/>
        [or]
        
        '''<remarks/>
        pa
        
        '''<remarks/>
        pa_IN
        
        '''<remarks/>
        pl
        
        '''<remarks/>
        pl_PL
        
        '''<remarks/>
        ps
        
        '''<remarks/>
        pt
        
        '''<remarks/>
        pt_BR
        
        '''<remarks/>
        pt_PT
        
        '''<remarks/>
        qu
        
        '''<remarks/>
        rm
        
        '''<remarks/>
        rn
        
        '''<remarks/>
        ro
        
        '''<remarks/>
        ro_RO
        
        '''<remarks/>
        ru
        
        '''<remarks/>
        ru_RU
        
        '''<remarks/>
        rw
        
        '''<remarks/>
        sa
        
        '''<remarks/>
        sa_IN
        
        '''<remarks/>
        sd
        
        '''<remarks/>
        sg
        
        '''<remarks/>
        sh
        
        '''<remarks/>
        si
        
        '''<remarks/>
        sk
        
        '''<remarks/>
        sk_SK
        
        '''<remarks/>
        sl
        
        '''<remarks/>
        sl_SI
        
        '''<remarks/>
        sm
        
        '''<remarks/>
        sn
        
        '''<remarks/>
        so
        
        '''<remarks/>
        sq
        
        '''<remarks/>
        sq_AL
        
        '''<remarks/>
        sr
        
        '''<remarks/>
        sr_BA
        
        '''<remarks/>
        sr_CS
        
        '''<remarks/>
        sr_ME
        
        '''<remarks/>
        sr_RS
        
        '''<remarks/>
        sr_SP_Cyrl
        
        '''<remarks/>
        sr_SP_Latn
        
        '''<remarks/>
        ss
        
        '''<remarks/>
        st
        
        '''<remarks/>
        su
        
        '''<remarks/>
        sv
        
        '''<remarks/>
        sv_FI
        
        '''<remarks/>
        sv_SE
        
        '''<remarks/>
        sw
        
        '''<remarks/>
        sw_KE
        
        '''<remarks/>
        ta
        
        '''<remarks/>
        ta_IN
        
        '''<remarks/>
        te
        
        '''<remarks/>
        te_IN
        
        '''<remarks/>
        tg
        
        '''<remarks/>
        th
        
        '''<remarks/>
        th_TH
        
        '''<remarks/>
        ti
        
        '''<remarks/>
        tk
        
        '''<remarks/>
        tl
        
        '''<remarks/>
        tn
        
        '''<remarks/>
        [to]
        
        '''<remarks/>
        tr
        
        '''<remarks/>
        tr_TR
        
        '''<remarks/>
        ts
        
        '''<remarks/>
        tt
        
        '''<remarks/>
        tt_RU
        
        '''<remarks/>
        tw
        
        '''<remarks/>
        uk
        
        '''<remarks/>
        uk_UA
        
        '''<remarks/>
        ur
        
        '''<remarks/>
        ur_PK
        
        '''<remarks/>
        uz
        
        '''<remarks/>
        uz_UZ_Cyrl
        
        '''<remarks/>
        uz_UZ_Latn
        
        '''<remarks/>
        vi
        
        '''<remarks/>
        vi_VN
        
        '''<remarks/>
        vo
        
        '''<remarks/>
        wo
        
        '''<remarks/>
        xh
        
        '''<remarks/>
        yo
        
        '''<remarks/>
        zh
        
        '''<remarks/>
        zh_CHS
        
        '''<remarks/>
        zh_CHT
        
        '''<remarks/>
        zh_CN
        
        '''<remarks/>
        zh_HK
        
        '''<remarks/>
        zh_MO
        
        '''<remarks/>
        zh_SG
        
        '''<remarks/>
        zh_TW
        
        '''<remarks/>
        zu
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Public Enum RoundingRuleEnum
        
        '''<remarks/>
        NONE
        
        '''<remarks/>
        ROUND_LOWER_PRECISION
        
        '''<remarks/>
        ROUND_HIGHER_PRECISION
        
        '''<remarks/>
        ROUND_NEAREST_PRECISION_UP
        
        '''<remarks/>
        ROUND_NEAREST_PRECISION_DOWN
    End Enum
End Namespace
