' Lets the user narrow the current ticket list one attribute at a time and returns the matching
' ticket. Each Show step sets nState, builds DisplayItems from the tickets that still match the
' choices made so far, and either lists them or picks the only option automatically. SelectCateg
' stores the chosen code, appends its label to the heading and calls the next step. Which step
' comes next depends on the configured display mode: unit then usage, or one combined validity
' step. The last step takes the first matching ticket and closes the form, which SelectTicket
' shows modally.
Imports GAutomat
Imports GTorvoZo2

Friend Class frmProductList
    ''' <summary>
    ''' Current choices. An empty string, or zero for SelUsage, means no choice yet, so GetTickets
    ''' does not filter on that attribute.
    ''' </summary>
    Private SelProductCategory As String
    Private SelConsumerCategory As String
    Private SelValidityCategory As String
    Private SelUsage As Short
    Private SelValidity As String

    Private Enum SHState
        SH_UNKNOWN = 0
        SH_PRODUCT = 1
        SH_CUSTOMER = 2
        SH_UNIT = 3
        SH_USAGE = 4
        SH_VALIDITY = 5
    End Enum

    Private Class DisplayItem
        Private _code As String
        Private _label As String

        Public Sub New(ByVal code As String, ByVal label As String)
            _code = code
            _label = label
        End Sub

        Public ReadOnly Property Code() As String
            Get
                Return _code
            End Get
        End Property

        Public ReadOnly Property Label() As String
            Get
                Return _label
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return _label
        End Function
    End Class

    Private strLabel As String
    Private DisplayItems() As DisplayItem

    ''' <summary>
    ''' nInitState is the first step that actually showed a list. Cancel closes the form only while
    ''' the user is on that step.
    ''' </summary>
    Dim nState As SHState
    Dim nInitState As SHState
    Private SelTicket As GSTicket

    ''' <summary>
    ''' Returns Nothing when the form is closed before the last step, because SelTicket is only
    ''' assigned there.
    ''' </summary>
    Public Shared Function SelectTicket() As GSTicket
        Dim fr As New frmProductList
        fr.ShowDialog()

        SelectTicket = fr.SelTicket
        fr.Dispose()
    End Function

    Private Sub frmProductList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    ''' <summary>
    ''' Clears every choice and the heading and starts again from the product step. nInitState is
    ''' reset so the first step that shows a list is recorded again.
    ''' </summary>
    Private Sub Init()

        nInitState = SHState.SH_UNKNOWN

        SelProductCategory = ""
        SelConsumerCategory = ""
        SelValidityCategory = ""
        SelValidity = ""
        SelUsage = 0

        strLabel = ""
        ShowProductType()
    End Sub

    Private Sub InitSequence()
        RefreshCancelButton()

        ' The heading gathers the labels chosen so far, joined by spaces, for example a product
        ' label followed by a consumer label.
        lblProduct.Text = "  " & strLabel & "  "
        lstDisplay.Items.Clear()
        lstDisplay.Items.AddRange(DisplayItems)

    End Sub

    ''' <summary>
    ''' Anywhere past the first listed step this restarts the whole sequence rather than going back
    ''' one step.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        If nState = nInitState Then
            Close()
        Else
            Init()
        End If
    End Sub

    Private Sub RefreshCancelButton()
        If nState = nInitState Then
            cmdCancel.Text = "Cancel"
        Else
            cmdCancel.Text = "Back"
        End If
    End Sub

    ''' <summary>
    ''' With a single option, the step is skipped without showing anything and the next Show step
    ''' runs from inside SelectCateg. The same pattern repeats in every Show method below.
    ''' </summary>
    Private Sub ShowProductType()
        nState = SHState.SH_PRODUCT
        GetDisplayItems()
        If DisplayItems.Length = 1 Then
            SelectCateg(0)
        Else
            If nInitState = SHState.SH_UNKNOWN Then
                nInitState = nState
            End If

            Call InitSequence()
        End If

    End Sub

    Private Sub ShowCustomerType()
        nState = SHState.SH_CUSTOMER
        GetDisplayItems()
        If DisplayItems.Length = 1 Then
            SelectCateg(0)
        Else
            If nInitState = SHState.SH_UNKNOWN Then
                nInitState = nState
            End If

            Call InitSequence()
        End If

    End Sub
    Private Sub ShowUnit()
        nState = SHState.SH_UNIT
        GetDisplayItems()
        If DisplayItems.Length = 1 Then
            SelectCateg(0)
        Else
            If nInitState = SHState.SH_UNKNOWN Then
                nInitState = nState
            End If

            Call InitSequence()
        End If

    End Sub

    Private Sub ShowUsage()
        nState = SHState.SH_USAGE
        GetDisplayItems()
        If DisplayItems.Length = 1 Then
            SelectCateg(0)
        Else
            If nInitState = SHState.SH_UNKNOWN Then
                nInitState = nState
            End If

            Call InitSequence()
        End If

    End Sub

    Private Sub ShowValidity()
        nState = SHState.SH_VALIDITY
        GetDisplayItems()
        If DisplayItems.Length = 1 Then
            SelectCateg(0)
        Else
            If nInitState = SHState.SH_UNKNOWN Then
                nInitState = nState
            End If

            Call InitSequence()
        End If

    End Sub

    ''' <summary>
    ''' The index points into DisplayItems. It matches the list box index because InitSequence loads
    ''' the list box from that same array in the same order.
    ''' </summary>
    Private Sub SelectCateg(ByVal index As Short)
        Select Case nState
            Case SHState.SH_PRODUCT
                SelProductCategory = DisplayItems(index).Code
            Case SHState.SH_CUSTOMER
                SelConsumerCategory = DisplayItems(index).Code
            Case SHState.SH_UNIT
                SelValidityCategory = DisplayItems(index).Code
            Case SHState.SH_USAGE
                ' Usage codes were built with Usage.ToString, so CShort turns them back into the
                ' number.
                SelUsage = CShort(DisplayItems(index).Code)
            Case SHState.SH_VALIDITY
                SelValidity = DisplayItems(index).Code
        End Select

        If strLabel <> "" Then
            strLabel = strLabel & " "
        End If

        strLabel = strLabel & DisplayItems(index).Label

        Select Case nState
            Case SHState.SH_PRODUCT
                ShowCustomerType()
            Case SHState.SH_CUSTOMER
                ' DM_UNIT_USAGE_VALIDITY takes the two-step path (validity category, then usage).
                ' Any other mode goes to the single combined validity step.
                If GGlobal.Cfg.DisplayMode = GDeclaration.EAutDisplayMode.DM_UNIT_USAGE_VALIDITY Then
                    ShowUnit()
                Else
                    ShowValidity()
                End If
            Case SHState.SH_UNIT
                ShowUsage()
            Case SHState.SH_USAGE, SHState.SH_VALIDITY
                ' At least one ticket matches, because the chosen item was built from GetTickets.
                ' When several tickets share all chosen codes, the first one in STicketsCurrent
                ' order is taken.
                SelTicket = GetTickets()(0)
                Me.Close()
        End Select
    End Sub

    Private Function GetTickets() As GSTicket()
        Dim RetList As New List(Of GSTicket)

        For Each ticket As GSTicket In GGlobal.STicketsCurrent
            ' Keeps only the tickets that match every choice made so far. An empty choice lets
            ' every ticket pass that test.
            If (SelProductCategory <> "") And (SelProductCategory <> ticket.TicketInfo.ProductCategoryCode) Then Continue For
            If (SelConsumerCategory <> "") And (SelConsumerCategory <> ticket.TicketInfo.ConsumerCategoryCode) Then Continue For
            If GGlobal.Cfg.DisplayMode = GDeclaration.EAutDisplayMode.DM_UNIT_USAGE_VALIDITY Then
                If (SelValidityCategory <> "") And (SelValidityCategory <> ticket.TicketInfo.ValidityCategoryCode) Then Continue For
                If (SelUsage <> 0) And (SelUsage <> ticket.TicketInfo.Usage) Then Continue For
            Else
                ' The combined code is the validity category code followed by the usage. For
                ' example, "A" and 3 give "A3", the same key that GetDisplayItems builds for
                ' SH_VALIDITY.
                If (SelValidity <> "") And (SelValidity <> ticket.TicketInfo.ValidityCategoryCode & ticket.TicketInfo.Usage.ToString) Then Continue For
            End If

            RetList.Add(ticket)
        Next

        Return RetList.ToArray
    End Function

    ''' <summary>
    ''' Builds one DisplayItem per distinct key among the tickets that still match, for the current
    ''' nState. When several tickets share a key, the first ticket's label is kept.
    ''' </summary>
    Private Sub GetDisplayItems()
        Dim ValueList As New Dictionary(Of String, DisplayItem)

        For Each ticket As GSTicket In Me.GetTickets
            Dim value As String
            Dim key As String
            Select Case nState
                Case SHState.SH_PRODUCT
                    key = ticket.TicketInfo.ProductCategoryCode
                    value = ticket.TicketInfo.GetProductCategoryLabel(GGlobal.CurrentLanguage)
                    ' For example, code "X" with label "Adult" is shown as "(X) Adult". The code
                    ' still stays separate in DisplayItem.Code.
                    If Config.bShowCodeWithLabel Then value = "(" & key & ") " & value
                Case SHState.SH_CUSTOMER
                    key = ticket.TicketInfo.ConsumerCategoryCode
                    value = ticket.TicketInfo.GetConsumerCategoryLabel(GGlobal.CurrentLanguage)
                    If Config.bShowCodeWithLabel Then value = "(" & key & ") " & value
                Case SHState.SH_UNIT
                    key = ticket.TicketInfo.ValidityCategoryCode
                    value = ticket.TicketInfo.GetValidityCategoryLabel(GGlobal.CurrentLanguage)
                    If Config.bShowCodeWithLabel Then value = "(" & key & ") " & value
                Case SHState.SH_USAGE
                    key = ticket.TicketInfo.Usage.ToString
                    value = CStr(ticket.TicketInfo.Usage)
                Case SHState.SH_VALIDITY
                    key = ticket.TicketInfo.ValidityCategoryCode & ticket.TicketInfo.Usage.ToString
                    value = ticket.TicketInfo.GetValidityLabel(GGlobal.CurrentLanguage)
                    If Config.bShowCodeWithLabel Then value = "(" & key & ") " & value
                Case Else
                    ' Throws when a Show method has not set nState. Init leaves nState unchanged,
                    ' but ShowProductType sets it before calling here.
                    Throw New Exception("Unknown state")
            End Select

            ' Upper-casing is applied after the code prefix, so the prefix is upper-cased too.
            If Config.bForceUppercase Then value = UCase(value)

            If Not ValueList.ContainsKey(key) Then ValueList.Add(key, New DisplayItem(key, value))
        Next

        ' When no ticket matches, the count is 0 and ReDim to -1 gives an empty array. The Show
        ' step then displays an empty list.
        ReDim DisplayItems(ValueList.Values.Count - 1)
        ValueList.Values.CopyTo(DisplayItems, 0)
    End Sub

    Private Sub lstDisplay_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDisplay.DoubleClick
        ' A double-click with no item selected gives SelectedIndex -1 and is ignored.
        If lstDisplay.SelectedIndex < 0 Then Exit Sub
        SelectCateg(CShort(lstDisplay.SelectedIndex))
    End Sub

End Class
