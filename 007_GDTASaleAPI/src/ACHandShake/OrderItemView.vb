' Turns a sale order item into access-control permission data. SetLocalValue reads the item's DTA
' properties to work out a validity window and season code. It stores the end date and season here
' and may rewrite the item's own ValidityStartDate. SetPropertyOfHS2Permission then copies
' selected properties, matching attributes and the B2B customer onto a GPermission as TS
' properties, and closes with a VALIDITY range built from those two dates, so SetLocalValue has to
' run first. MakeUPID returns the item's permission id or composes one from the season code, which
' also comes from SetLocalValue.
Imports GBasic
Imports GHandShake

Namespace ACHandShake
    Friend Class OrderItemView
        Public MyOI As GDTASaleAPI.OrderItemView
        ''' <summary>
        ''' End of the validity window computed by SetLocalValue; until then it holds DateTime's
        ''' default value, yet SetPropertyOfHS2Permission still uses it as the VALIDITY upper bound.
        ''' </summary>
        Public StopValidityDate As DateTime
        Public ActiveSeasonCode As String
        ''' <summary>
        ''' Key of the DTA property SetLocalValue was last looking up; when that method exits early,
        ''' it names the property that was missing.
        ''' </summary>
        Public Serror As String

        ''' <summary>
        ''' Keeps the given item and starts with an empty Serror; the end date and season code stay
        ''' unset until SetLocalValue runs.
        ''' </summary>
        Public Sub New(ByVal OI As GDTASaleAPI.OrderItemView)
            MyOI = OI
            Serror = ""
        End Sub

        ''' <summary>
        ''' Deposit tickets take a fixed ISO 8601 end and start now; other items either use a fixed
        ''' end or add a count of units to the start. A missing property ends the method at once,
        ''' leaving everything after it, including ActiveSeasonCode, unset.
        ''' </summary>
        Public Sub SetLocalValue(ByVal Config As AccessControlCommunicationView)
            Dim Prop As StringPropertyView
            Dim DTlocal As GBDate = New GBDate

            If MyOI.DepositTicket Then
                Serror = "HS2-EndDate-Deposit-Value"

                Prop = MyOI.DTAProperties.FindItem("HS2-EndDate-Deposit-Value")
                If Prop Is Nothing Then
                    Exit Sub
                End If
                ' If the text does not parse, StopValidityDate keeps whatever it held before,
                ' while the start is still moved to now.
                If DTlocal.ConvertFromISO8601DateTime(Prop.Value) Then
                    StopValidityDate = DTlocal.Value
                End If
                MyOI.ValidityStartDate = Now
            Else
                ' The end starts equal to the start, and stays so when the unit is unknown, the
                ' unit is n, the count is not positive, or a fixed date fails to parse.
                StopValidityDate = MyOI.ValidityStartDate
                Prop = MyOI.DTAProperties.FindItem("HS2-EndDate-Type")
                If Prop Is Nothing Then
                    Exit Sub
                End If
                If Prop.Value = "HS2-EndDate-Type-Fixed" Then
                    Serror = "HS2-EndDate-Value"

                    Prop = MyOI.DTAProperties.FindItem("HS2-EndDate-Value")
                    If Prop Is Nothing Then
                        Exit Sub
                    End If
                    If DTlocal.ConvertFromISO8601DateTime(Prop.Value) Then
                        StopValidityDate = DTlocal.Value
                    End If
                Else
                    Serror = "HS2-EndDate-Unit"

                    Prop = MyOI.DTAProperties.FindItem("HS2-EndDate-Unit")
                    If Prop Is Nothing Then
                        Exit Sub
                    End If
                    Dim sUnit As String = Prop.Value
                    Serror = "HS2-EndDate-UnitNumber"

                    Prop = MyOI.DTAProperties.FindItem("HS2-EndDate-UnitNumber")
                    If Prop Is Nothing Then
                        Exit Sub
                    End If
                    ' CInt throws on non-numeric text rather than returning a value; a zero or
                    ' negative count skips the Select entirely.
                    If CInt(Prop.Value) > 0 Then
                        Select Case sUnit
                            Case "HS2-EndDate-Unit-d"
                                ' Day, month, year and week units move the item's own start to the
                                ' start of its day adjusted by Config.DayChange, then end one
                                ' second before the same time N units later. With a shifted start
                                ' of 06:00 and N = 2 days, the end is 05:59:59 two days later.
                                DTlocal.Value = MyOI.ValidityStartDate
                                MyOI.ValidityStartDate = GBDate.AddTime(DTlocal.StartOfDay(), Config.DayChange)
                                StopValidityDate = MyOI.ValidityStartDate.AddDays(Prop.Value)
                                DTlocal.Value = StopValidityDate.AddSeconds(-1)
                                StopValidityDate = DTlocal.Value
                            Case "HS2-EndDate-Unit-h"
                                ' Hours are added to the unaltered start, with no day alignment
                                ' and no one-second trim.
                                StopValidityDate = MyOI.ValidityStartDate.AddHours(Prop.Value)
                            Case "HS2-EndDate-Unit-n"
                                StopValidityDate = MyOI.ValidityStartDate
                            Case "HS2-EndDate-Unit-m"
                                DTlocal.Value = MyOI.ValidityStartDate
                                MyOI.ValidityStartDate = GBDate.AddTime(DTlocal.StartOfDay(), Config.DayChange)
                                StopValidityDate = MyOI.ValidityStartDate.AddMonths(Prop.Value)
                                DTlocal.Value = StopValidityDate.AddSeconds(-1)
                                StopValidityDate = DTlocal.Value
                            Case "HS2-EndDate-Unit-y"
                                DTlocal.Value = MyOI.ValidityStartDate
                                MyOI.ValidityStartDate = GBDate.AddTime(DTlocal.StartOfDay(), Config.DayChange)
                                StopValidityDate = MyOI.ValidityStartDate.AddYears(Prop.Value)
                                DTlocal.Value = StopValidityDate.AddSeconds(-1)
                                StopValidityDate = DTlocal.Value
                            Case "HS2-EndDate-Unit-w"
                                DTlocal.Value = MyOI.ValidityStartDate
                                MyOI.ValidityStartDate = GBDate.AddTime(DTlocal.StartOfDay(), Config.DayChange)
                                ' Weeks count as N times 7 days, so N = 2 ends 14 days after the
                                ' shifted start, minus one second.
                                StopValidityDate = MyOI.ValidityStartDate.AddDays(Prop.Value * 7)
                                DTlocal.Value = StopValidityDate.AddSeconds(-1)
                                StopValidityDate = DTlocal.Value
                        End Select
                    End If
                End If
            End If
            ' Every path that reaches here looks up the season code; MakeUPID builds on it.
            Serror = "HS2-ActiveSeasonCode"

            Prop = MyOI.DTAProperties.FindItem("HS2-ActiveSeasonCode")
            If Prop Is Nothing Then
                Exit Sub
            End If
            ActiveSeasonCode = Prop.Value
        End Sub

        ''' <summary>
        ''' Walks the DTA properties once, turning recognised ones into TS properties on HS2Perm.
        ''' When HS2Perm then reports no TS properties, it returns False without adding VALIDITY or
        ''' the photo.
        ''' </summary>
        Public Function SetPropertyOfHS2Permission(ByRef HS2Perm As GPermission) As Boolean
            Dim TSprop As GTSProperty
            Dim TTString() As String
            Dim AttributJocker As String
            Dim Prop As StringPropertyView
            Dim ExtraProp As StringPropertyView

            For Each Prop In MyOI.DTAProperties
                ' Each listed key maps to a TS type equal to the key without its HS2- prefix, with
                ' the property value as the Id.
                Select Case Prop.Key
                    Case "HS2-Validity_Type"
                        AddProperty(HS2Perm, Prop, "Validity_Type")
                    Case "HS2-Validity_Category"
                        AddProperty(HS2Perm, Prop, "Validity_Category")
                    Case "HS2-Product_Type"
                        AddProperty(HS2Perm, Prop, "Product_Type")
                    Case "HS2-Product_Category"
                        AddProperty(HS2Perm, Prop, "Product_Category")
                    Case "HS2-Product"
                        AddProperty(HS2Perm, Prop, "Product")
                    Case "HS2-Price_Group"
                        AddProperty(HS2Perm, Prop, "Price_Group")
                    Case "HS2-B2C_Customer"
                        AddProperty(HS2Perm, Prop, "B2C_Customer")
                    Case "HS2-Person_Category"
                        AddProperty(HS2Perm, Prop, "Person_Category")
                    Case "HS2-DAYS"
                        AddProperty(HS2Perm, Prop, "DAYS")
                    Case "HS2-TIMETICKETPERIOD"
                        AddProperty(HS2Perm, Prop, "TIMETICKETPERIOD")
                    Case "HS2-POINTS"
                        AddProperty(HS2Perm, Prop, "POINTS")
                End Select
                If MyOI.Attributes.Count > 0 Then
                    If Prop.Key.StartsWith("HS2-Additional_Attribute") Then
                        ' HS2-Additional_Attribute-A-B-C splits into five parts; every attribute
                        ' whose key starts with A-B and whose value is C is added as
                        ' Additional_Attribute-B with that value.
                        TTString = Prop.Key.Split("-")
                        If TTString.Length = 5 Then
                            AttributJocker = TTString(2) & "-" & TTString(3)
                            For Each attrProp As StringPropertyView In MyOI.Attributes
                                If attrProp.Key.StartsWith(AttributJocker) Then
                                    If attrProp.Value = TTString(4) Then
                                        ExtraProp = New StringPropertyView()
                                        ExtraProp.Key = "Additional_Attribute-" & TTString(3)
                                        ExtraProp.Value = attrProp.Value
                                        AddProperty(HS2Perm, ExtraProp, "Additional_Attribute-" & TTString(3))
                                    End If
                                End If
                            Next
                        ElseIf TTString.Length = 4 Then
                            ' With four parts, as in HS2-Additional_Attribute-A-B, every attribute
                            ' whose key starts with A-B is added as Additional_Attribute-B,
                            ' whatever its value.
                            AttributJocker = TTString(2) & "-" & TTString(3)
                            For Each attrProp As StringPropertyView In MyOI.Attributes
                                If attrProp.Key.StartsWith(AttributJocker) Then
                                    ExtraProp = New StringPropertyView()
                                    ExtraProp.Key = "Additional_Attribute-" & TTString(3)
                                    ExtraProp.Value = attrProp.Value
                                    AddProperty(HS2Perm, ExtraProp, "Additional_Attribute-" & TTString(3))
                                End If
                            Next
                        Else
                            ' Any other part count, including the bare HS2-Additional_Attribute
                            ' key, adds every attribute of the item under Additional_Attribute.
                            For Each attrProp As StringPropertyView In MyOI.Attributes
                                ExtraProp = New StringPropertyView()
                                ExtraProp.Key = "Additional_Attribute"
                                ExtraProp.Value = attrProp.Value
                                AddProperty(HS2Perm, ExtraProp, "Additional_Attribute")
                            Next
                        End If
                    End If
                End If
                If Prop.Key.StartsWith("HS2-B2B_Customer") Then
                    TTString = Prop.Key.Split("-")
                    ' A three-part key such as HS2-B2B_Customer-X adds B2B_Customer only when the
                    ' item's B2B customer id equals the property value.
                    If TTString.Length = 3 Then
                        If MyOI.G7B2BCustomerId = Prop.Value Then
                            ExtraProp = New StringPropertyView()
                            ExtraProp.Key = "B2B_Customer"
                            ExtraProp.Value = MyOI.G7B2BCustomerId
                            AddProperty(HS2Perm, ExtraProp, "B2B_Customer")
                        End If
                    Else
                        ' For other part counts the property value is ignored and the item's own
                        ' B2B customer id is added, with _NONE_ used when that id is empty.
                        ExtraProp = New StringPropertyView()
                        ExtraProp.Key = "B2B_Customer"
                        If MyOI.G7B2BCustomerId = "" Then
                            ExtraProp.Value = "_NONE_"
                        Else
                            ExtraProp.Value = MyOI.G7B2BCustomerId
                        End If

                        AddProperty(HS2Perm, ExtraProp, "B2B_Customer")
                    End If
                End If
            Next

            If HS2Perm.GetNumberOfTSPorperty() = 0 Then
                Return False
            Else
                TSprop = New GTSProperty
                ' The range runs from the item's ValidityStartDate, which SetLocalValue may have
                ' shifted, to StopValidityDate.
                TSprop.TType = "VALIDITY"
                TSprop.From.Value = MyOI.ValidityStartDate
                TSprop.TTo.Value = StopValidityDate
                HS2Perm.AddTSProperty(TSprop)
                ' The photo is attached only when present and non-empty, keyed by the permission's
                ' UPId.
                If Not MyOI.Photo Is Nothing Then
                    If MyOI.Photo.Length > 0 Then
                        HS2Perm.AddTSPropertyPhoto(HS2Perm.UPId, MyOI.Photo)
                    End If
                End If
                Return True
            End If
        End Function

        ''' <summary>
        ''' Builds one TS property whose type is Key and whose Id is the property's value; each
        ''' match in the loop calls this, so several matching attributes add several entries.
        ''' </summary>
        Private Sub AddProperty(ByRef HS2Perm As GPermission, ByVal Prop As StringPropertyView, ByVal Key As String)
            Dim TSprop As GTSProperty

            TSprop = New GTSProperty
            TSprop.TType = Key
            TSprop.Id = Prop.Value
            HS2Perm.AddTSProperty(TSprop)
        End Sub

        ''' <summary>
        ''' Uses the stored Upid when set, and otherwise joins the season code, trimmed company and
        ''' cash desk codes, the serial number and a trailing 1. Season S1, company " 12", desk "3"
        ''' and serial 45 give S1-12-3-45-1. Before SetLocalValue sets the season code it is
        ''' Nothing, which leaves a leading dash.
        ''' </summary>
        Public Function MakeUPID() As String
            If String.IsNullOrEmpty(MyOI.G7PermissionId.Upid) Then
                Return ActiveSeasonCode & "-" & Trim(MyOI.G7PermissionId.CompanyCode) & "-" & Trim(MyOI.G7PermissionId.CashDeskCode) & "-" & MyOI.G7PermissionId.SerialNumber.ToString() & "-1"
            End If
            Return MyOI.G7PermissionId.Upid
        End Function
    End Class
End Namespace
