Imports GAutomat

''' <summary>
''' The program's shared state and its start: Sub Main reads skibadge.ini, sets up the sale
''' automaton (switches "noprint" and "noaccount") and runs the sale cycle until Quit.
''' </summary>
Module GGlobal
    Public Aut As GGAutomat
    Public Cfg As GAutConfig
    Public CurrentContext As GDeclaration.EContext
    Public CurrentLanguage As GDeclaration.ELanguageAutomat
    Public CurrentValidityDate As Date = Date.Today
    Public CurrentPriceCategory As GPriceCategory
    Public CurrentKCView As KCView
    Public CurrentETicket As GETicket
    Public CurrentLT As GLinkTicket
    Public ETickets As New Microsoft.VisualBasic.Collection
    Public NbTicketsSold As Integer
    Public STicketsCurrent As List(Of GSTicket)
    Public bNoAccount As Boolean
    Public bNoPrint As Boolean

    ''' <summary>Prices are those of the validity date chosen on the main menu.</summary>
    Public ReadOnly Property ValidityDateForPrice() As Date
        Get
            Return CurrentValidityDate
        End Get
    End Property

    Public Function Init(ByVal args As String()) As Boolean
        bNoPrint = args.Contains("noprint")
        bNoAccount = args.Contains("noaccount")
        Config.ReadConfig()
        Aut = New GGAutomat
        If Not Aut.Init(bNoPrint, bNoAccount) Then Return False
        Cfg = Aut.Cfg
        Return True
    End Function

    Public Sub Main(ByVal args As String())
        If Not Init(args) Then
            MsgBox("Init: " & Aut.GetLastError)
            Return
        End If
        Cycle.DoCycle()
    End Sub
End Module
