' Declares the completion handler for asynchronous online-order creation and an enumeration of
' point-of-sale kinds exchanged with the sales service. The enumeration is bound to a fixed XML
' namespace, and the XML serializer writes and reads each member by its exact name, so renaming
' any member, including the lowercase one, changes the accepted wire values.
Option Strict On
Option Explicit On


Namespace SalesService
    
    ''' <summary>
    ''' The event arguments are typed for this operation, so a handler reads the order result
    ''' without casting.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub CreateOrderOnlineCompletedEventHandler(ByVal sender As Object, ByVal e As CreateOrderOnlineCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v10/commondata")>  _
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
    
End Namespace
