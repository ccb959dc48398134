' Public enumerations shared across the project, with no executable code: report domain numbers,
' order versus payment operation type, validity states, serial-number options and grouping
' criteria for journal, miles and payment-history reports. Because they sit in a Public Module,
' the enum names can be used unqualified.
Option Strict Off
Option Explicit On
Public Module GDeclaration
	
	''' <summary>
	''' Numbered from 1, so a zero value is not a member of this enum.
	''' </summary>
	Public Enum EGGCDomain
		EGGCDSaleHisto = 1
		EGGCDOrderList = 2
		EGGCDOrderDetail = 3
		EGGCDPaymentOrderList = 4
		EGGCDPaymentOrderDetail = 5
		EGGCDClientFollowup = 6
		EGGCDHeaderPaymentList = 7
		EGGCDPaymentHisto = 8
		EGGCDOrderHisto = 9
		EGGCDHeaderPaymentOrderHisto = 10
		EGGCDPaymentOrderHisto = 11
		EGGCDMailingClient = 12
		EGGCDDupBadge = 13
        EGGCDMileHisto = 14
    End Enum
	
	Public Enum EOperationOrderType
		EOOTOrder = 0
		EOOTPayment = 1
    End Enum

	Public Enum EValidState
		EVSBlocked = 0
		EVSValid = 1
		EVSNotAffected = 2
    End Enum


	''' <summary>
	''' ESNNull skips 3, so 1, 2 and 4 each occupy a separate bit, although the enum carries no
	''' Flags attribute.
	''' </summary>
	Public Enum ESerialNumber
		ESNNone = 0
		ESNBadgeHisto = 1
		ESNMoreInfo = 2
		ESNNull = 4
    End Enum

	''' <summary>
	''' No explicit values, so members count from 0 in order: EJGCTime is 0, EJGCTicket is 4 and
	''' EJGCFamilyName is 20. Inserting a member renumbers all the members after it.
	''' </summary>
	Public Enum EJounalGrpCriteria
		EJGCTime
		EJGCProduct
		EJGCCustomer
		EJGCProductCustomer
		EJGCTicket
		EJGCPriceGroup
		EJGCDate
		EJGCContractCustomer
		EJGCVoucher
		EJGCVATRate
		EJGCClientCode
		EJGCClientName
		EJGCClientSurname
		EJGCClientNameSurname
		EJGCClientCodeNameSurname
		EJGCNumBadge
        EJGCClientType
        EJGCOrder
        EJGCNumCard
        EJGCFamilyCode
        EJGCFamilyName
    End Enum

    ''' <summary>
    ''' Reuses names from EJounalGrpCriteria with different numbers, for example EJGCTicket is 1
    ''' here and 4 there, so converting between the two by integer value mixes up criteria.
    ''' </summary>
    Public Enum EJounalMilesGrpCriteria
        EJGCTime
        EJGCTicket
        EJGCPriceGroup
        EJGCDate
        EJGCContractCustomer
        EJGCClientCode
        EJGCClientName
        EJGCClientSurname
        EJGCClientNameSurname
        EJGCClientCodeNameSurname
        EJGCClientType
        EJGCNumMilesCard
    End Enum


    Public Enum EPaymentHistoGrpCriteria
        EPHGCAccountingDate
        EPHGCClientCode
        EPHGCClientName
        EPHGCClientSurname
        EPHGCClientNameSurname
        EPHGCClientCodeNameSurname
        EPHGCClientType
        EPHGCContractCustomer
        EPHGCVoucher
        EPHGCPaymentType
        EPHGCCurrency
        EPHGCPaymentOrderCode
        EPHGCPaymentDate
        EPHGCEndValidityDate
        EPHGCEncashDate
    End Enum

End Module
