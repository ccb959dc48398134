' Fills the GRPaymentOrderList work table from payment order rows, then configures and runs a
' report over it through GGlobal.GRCI.CR. Make loads a list from a caller-supplied query, and
' MakeDetail loads the rows for one payment code from a named work table. Both builders clear the
' table first, turn client, payment type and currency codes into display labels, and add one
' record per result row. Edit reads the report file from configuration, sets titles, heading
' formulas and currency formatting for the list (report 0) or the detail (report 1), and starts
' it. The PaymentCurrency field is shared: the builders leave the last currency they found in it,
' and the detail branch of Edit formats amounts with it, so a builder must run before Edit.
Imports VB = Microsoft.VisualBasic

<System.Runtime.InteropServices.ProgId("GReportPaymentOrderList_NET.GReportPaymentOrderList")> Public Class GReportPaymentOrderList
	
	''' <summary>
	''' Width passed to GB.Tabul when the client and name-surname headings are joined into one list
	''' heading.
	''' </summary>
	Private Const NBSPACE As Short = 13
	
	''' <summary>
	''' Message keys looked up in the EGGCDPaymentOrderDetail domain. Values are implicit, 0 to 14
	''' in declaration order, so inserting or reordering members changes which message each heading
	''' shows.
	''' </summary>
	Private Enum EOrderDetail
		ERDEdit = 0
		ERDTitle
		ERDFRHPaymentCode
		ERDFRHRecord
		ERDFRHPaymentDate
		ERDFRHEndValidityDate
		ERDFRHEncash
		ERDFRHClient
		ERDFRHCancel
		ERDFRHReason
		ERDFRHPaymentType
		ERDFRHCurrency
		ERDFRHRef
		ERDFRHComment
        ERDFRHAmount
    End Enum
	''' <summary>
	''' Message keys for the EGGCDPaymentOrderList domain, numbered 0 to 9 in declaration order.
	''' </summary>
	Private Enum EPaymentOrderList
		ERLEdit = 0
		ERLTitle
		ERLFRHDate
		ERLFRHCode
		ERLFRHCurrency
		ERLFRHClient
		ERLFRHNameSurname
		ERLFRHPaymentType
		ERLFRHReference
        ERLFRHAmount
    End Enum
	''' <summary>
	''' Holds the last currency that FindCurrency returned in Make or MakeDetail. Edit's detail
	''' branch reads its CFormat and CodeAlpha.
	''' </summary>
	Dim PaymentCurrency As New GData.GCurrency
	''' <summary>
	''' Rebuilds the work table from the query text req, whose rows must supply PCode, PaymentDate,
	''' CCode, PTCode, CUCode, Amount and ExternalRef. Returns False if clearing the table, running
	''' the query or adding a record fails. An empty result returns True and leaves the table empty.
	''' </summary>
	Public Function Make(ByRef req As String) As Boolean
		' A single record object is reused for every row. Each branch below assigns its field, so
		' no value carries over from the previous row.
		Dim PaymentOrderList As New GRPaymentOrderList
		Dim rs As GBasic.GMDBResultSet
		Dim PayTyp As New GData.GPaymentType
		Dim C As New GGCLient.GClient
		Dim LookupCode As New GBasic.GBString
		Dim bOK As Boolean
		bOK = True
		rs = Nothing
		' Old rows are removed before anything is queried, so the report shows only this run.
		bOK = GGlobal.MRPaymentOrderList.DeleteAllGRPaymentOrderList(True)
		If Not bOK Then
			Make = bOK
			Exit Function
		End If
		
		bOK = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(req, rs)
		If Not bOK Then
			Make = bOK
			Exit Function
		End If
		If bOK Then
			If rs.EOF Then
			Else
				' The loop ends at end of data or when bOK is False. Later lookups and finally
				' AddNew overwrite bOK, so a failed client, payment type or currency lookup only
				' blanks its label; only an AddNew failure ends the loop.
				Do While rs.EOF = False And bOK
					' The company code comes from the session, not from the result row.
					PaymentOrderList.CompanyCode.SQLToVB(GGCLientGGCGlobal_definst.GGC.CompanyCode)
					PaymentOrderList.PaymentCode.SQLToVB(rs.rdoColumns("PCode").Value)
					PaymentOrderList.PaymentDate.Value = rs.rdoColumns("PaymentDate").Value
					PaymentOrderList.ClientCode.SQLToVB(rs.rdoColumns("CCode").Value)
					bOK = GGCLientGGCGlobal_definst.GGC.FindClient(GGCLientGGCGlobal_definst.GGC.CompanyCode, PaymentOrderList.ClientCode, C)
					If bOK Then
						PaymentOrderList.ClientName.SQLToVB(C.Name.Value & " " & C.SurName.Value)
					Else
						PaymentOrderList.ClientName.Value = ""
					End If
					If IsDbNull(rs.rdoColumns("PTCode").Value) Then
						PaymentOrderList.PaymentType.Value = ""
					Else
						Call LookupCode.SQLToVB(rs.rdoColumns("PTCode").Value)
						bOK = GDataGDGlobal_definst.GD.FindPaymentType(LookupCode, PayTyp)
						If bOK Then
							' The label is built as "Label (Code)"; for example, label Cash and
							' code 01 give "Cash (01)".
							PaymentOrderList.PaymentType.SQLToVB(PayTyp.Label.Value & " (" & PayTyp.Code.Value & ")")
						Else
							PaymentOrderList.PaymentType.Value = ""
						End If
					End If
					If IsDbNull(rs.rdoColumns("CUCode").Value) Then
						PaymentOrderList.CurrencyLabel.Value = ""
					Else
						Call LookupCode.SQLToVB(rs.rdoColumns("CUCode").Value)
						' This fills the shared PaymentCurrency field, so after the loop it holds
						' the currency of the last row whose CUCode was found.
						bOK = GDataGDGlobal_definst.GD.FindCurrency(LookupCode, PaymentCurrency)
						If bOK Then
							PaymentOrderList.CurrencyLabel.SQLToVB(PaymentCurrency.Label.Value & " (" & PaymentCurrency.Code.Value & ")")
						Else
							PaymentOrderList.CurrencyLabel.Value = ""
						End If
					End If
					If IsDbNull(rs.rdoColumns("Amount").Value) Then
						' A null amount stays null instead of becoming zero.
						PaymentOrderList.Amount.SetNull()
					Else
						PaymentOrderList.Amount.Value = rs.rdoColumns("Amount").Value
					End If
					If Not IsDbNull(rs.rdoColumns("ExternalRef").Value) Then
						PaymentOrderList.ExternalRef.SQLToVB(rs.rdoColumns("ExternalRef").Value)
					Else
						PaymentOrderList.ExternalRef.Value = ""
					End If
					' MoveNext runs only on success. On failure the loop stops on the same row,
					' and the result set is still closed below.
					bOK = PaymentOrderList.AddNew(True)
					If bOK Then
						rs.MoveNext()
					End If
				Loop 
			End If 
			If Not (rs Is Nothing) Then
				rs.Close()
			End If
			
			Make = bOK
		End If
	End Function
	
	''' <summary>
	''' Rebuilds the work table with the rows of WorkTable for the session company and PaymentCode.
	''' It also loads the validity, encash, cancel, comment, main-currency and currency-amount
	''' fields. It returns False under the same conditions as Make.
	''' </summary>
	Public Function MakeDetail(ByRef WorkTable As String, ByRef PaymentCode As GBasic.GBString) As Boolean
		' Reused for every row. The payment type, main currency, currency and cancel reason
		' lookups have no else branch, so when a lookup fails the field keeps the value set for
		' the previous row.
		Dim PaymentOrderList As New GRPaymentOrderList
		Dim rs As GBasic.GMDBResultSet
		Dim CancelReasonItm As New GData.GInfoListItem
		Dim PayTyp As New GData.GPaymentType
		Dim CurrencyTyp As New GData.GCurrency
		Dim C As New GGCLient.GClient
		Dim LookupCode As New GBasic.GBString
		Dim bOK As Boolean
		Dim sSQL As String
		bOK = True
		rs = Nothing
		bOK = GGlobal.MRPaymentOrderList.DeleteAllGRPaymentOrderList(True)
		If Not bOK Then
			MakeDetail = bOK
			Exit Function
		End If
		
		' VBtoSQLEgal is appended straight after each column name, so it must supply the
		' comparison operator along with the value. WorkTable is inserted as given.
		sSQL = "SELECT * FROM " & WorkTable
		sSQL = sSQL & " WHERE CompanyCode" & GGCLientGGCGlobal_definst.GGC.CompanyCode.VBtoSQLEgal
		sSQL = sSQL & " AND Code" & PaymentCode.VBtoSQLEgal
		bOK = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(sSQL, rs)
		If Not bOK Then
			MakeDetail = bOK
			Exit Function
		End If
		If bOK Then
			If rs.EOF Then
			Else
				Do While rs.EOF = False And bOK
					' The company code here is read from the row, and the cancel reason lookup
					' uses it. The client lookup below still uses the session company.
					PaymentOrderList.CompanyCode.SQLToVB(rs.rdoColumns("CompanyCode").Value)
					PaymentOrderList.PaymentCode.SQLToVB(rs.rdoColumns("Code").Value)
					PaymentOrderList.PaymentDate.Value = rs.rdoColumns("PaymentDate").Value
					PaymentOrderList.ClientCode.SQLToVB(rs.rdoColumns("Client_Code").Value)
					bOK = GGCLientGGCGlobal_definst.GGC.FindClient(GGCLientGGCGlobal_definst.GGC.CompanyCode, PaymentOrderList.ClientCode, C)
					If bOK Then
						PaymentOrderList.ClientName.SQLToVB(C.Name.Value & " " & C.SurName.Value)
					Else
						PaymentOrderList.ClientName.Value = ""
					End If
					If IsDbNull(rs.rdoColumns("PaymentTypeCode").Value) Then
						PaymentOrderList.PaymentType.Value = ""
					Else
						Call LookupCode.SQLToVB(rs.rdoColumns("PaymentTypeCode").Value)
						bOK = GDataGDGlobal_definst.GD.FindPaymentType(LookupCode, PayTyp)
						If bOK Then
							PaymentOrderList.PaymentType.SQLToVB(PayTyp.Label.Value & " (" & PayTyp.Code.Value & ")")
						End If
					End If
					If IsDbNull(rs.rdoColumns("MainCurrencyCode").Value) Then
						PaymentOrderList.MainCurrency.Value = ""
					Else
						Call LookupCode.SQLToVB(rs.rdoColumns("MainCurrencyCode").Value)
						' The main currency is resolved into a local object, so PaymentCurrency is
						' left unchanged.
						bOK = GDataGDGlobal_definst.GD.FindCurrency(LookupCode, CurrencyTyp)
						If bOK Then
							PaymentOrderList.MainCurrency.SQLToVB(CurrencyTyp.Label.Value & " (" & CurrencyTyp.Code.Value & ")")
						End If
					End If
					If IsDbNull(rs.rdoColumns("Amount").Value) Then
						PaymentOrderList.Amount.SetNull()
					Else
						PaymentOrderList.Amount.Value = rs.rdoColumns("Amount").Value
					End If
					If IsDbNull(rs.rdoColumns("CurrencyCode").Value) Then
						PaymentOrderList.CurrencyLabel.Value = ""
					Else
						Call LookupCode.SQLToVB(rs.rdoColumns("CurrencyCode").Value)
						' This fills the shared PaymentCurrency, which Edit report 1 uses for
						' FFormat and FCodeAlpha.
						bOK = GDataGDGlobal_definst.GD.FindCurrency(LookupCode, PaymentCurrency)
						If bOK Then
							PaymentOrderList.CurrencyLabel.SQLToVB(PaymentCurrency.Label.Value & " (" & PaymentCurrency.Code.Value & ")")
						End If
					End If
					If IsDbNull(rs.rdoColumns("CurrencyAmount").Value) Then
						PaymentOrderList.CurrencyAmount.SetNull()
					Else
						PaymentOrderList.CurrencyAmount.Value = rs.rdoColumns("CurrencyAmount").Value
					End If
					If IsDbNull(rs.rdoColumns("EndValidityDate").Value) Then
						' A missing date is stored through SetDateTimeNull rather than left unset.
						PaymentOrderList.EndValidityDate.SetDateTimeNull()
					Else
						PaymentOrderList.EndValidityDate.Value = rs.rdoColumns("EndValidityDate").Value
					End If
					PaymentOrderList.InsertDate.Value = rs.rdoColumns("InsertDate").Value
					If IsDbNull(rs.rdoColumns("EncashDate").Value) Then
						PaymentOrderList.EncashDate.SetDateTimeNull()
					Else
						PaymentOrderList.EncashDate.Value = rs.rdoColumns("EncashDate").Value
					End If
					If IsDbNull(rs.rdoColumns("CancelDate").Value) Then
						PaymentOrderList.CancelDate.SetDateTimeNull()
					Else
						PaymentOrderList.CancelDate.Value = rs.rdoColumns("CancelDate").Value
					End If
					If IsDbNull(rs.rdoColumns("CancelReason_ListCode").Value) Then
						PaymentOrderList.CancelReasonLabel.Value = ""
					Else
						Call LookupCode.SQLToVB(rs.rdoColumns("CancelReason_ListCode").Value)
						' The cancel reason code is resolved within the list named by
						' CConfig.OrderCancelReasonList for the row's company.
						bOK = GDataGDGlobal_definst.GD.FindInfoListItem(PaymentOrderList.CompanyCode, GGCLientGGCGlobal_definst.GGC.CConfig.OrderCancelReasonList, LookupCode, CancelReasonItm)
						If bOK Then
							PaymentOrderList.CancelReasonLabel.SQLToVB(CancelReasonItm.Label)
						End If
					End If
					If Not IsDbNull(rs.rdoColumns("ExternalRef").Value) Then
						PaymentOrderList.ExternalRef.SQLToVB(rs.rdoColumns("ExternalRef").Value)
					Else
						PaymentOrderList.ExternalRef.Value = ""
					End If
					If Not IsDbNull(rs.rdoColumns("Comment").Value) Then
						PaymentOrderList.Comment.SQLToVB(rs.rdoColumns("Comment").Value)
					Else
						PaymentOrderList.Comment.Value = ""
					End If
					bOK = PaymentOrderList.AddNew(True)
					If bOK Then
						rs.MoveNext()
					End If
				Loop 
			End If 
			If Not (rs Is Nothing) Then
				rs.Close()
			End If
			
			MakeDetail = bOK
		End If
	End Function
	
	''' <summary>
	''' Configures the shared report object and runs it. Select Case compares report numerically, so
	''' "0" gives the list and "1" the detail; any other value sets only FRHNow and the common
	''' settings. PathFile is ByRef and receives the file name read from configuration.
	''' </summary>
	Public Sub Edit(ByRef report As String, ByRef PathFile As String, ByRef StatusLabel As String, ByRef PaymentCode As GBasic.GBString, ByRef dest As GUI.GReportViewer.DestinationEnum)
		Dim Company As New GData.GCompany
		Dim bOK As Boolean
		bOK = True
		' Reset is called before any setting, so nothing assigned below is cleared by it.
		GGlobal.GRCI.CR.Reset()
		
		Select Case report
			Case 0
				' Reads section PaymentOrderList, key ReportList, into PathFile.
				bOK = GGlobal.Config.ReadString("PaymentOrderList", "ReportList", "", PathFile, False)
				
			Case 1
				bOK = GGlobal.Config.ReadString("PaymentOrderList", "Report", "", PathFile, False)
				
		End Select
		bOK = GDataGDGlobal_definst.GD.FindCompany(GGCLientGGCGlobal_definst.GGC.CompanyCode, Company)
		' Formula 0, shared by both layouts, is the edit message, the current date and time, " -
		' ", and the active season label. Every text is passed through GB.VBtoCR and wrapped in
		' single quotes, as in all formulas below.
		GGlobal.GRCI.CR.FFormulas(0) = "FRHNow='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLEdit)) & " " & CStr(VB.Now) & " - " & GBasicGBGlobal_definst.GB.VBtoCR(GBasicGBGlobal_definst.GB.ActiveSeasonLabel) & "'"
		Select Case report
			Case 0
				' The title is the list title, a space, StatusLabel and a trailing "s"; for
				' example, StatusLabel "Open" gives "<title> Opens".
				GGlobal.GRCI.CR.WindowTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLTitle) & " " & StatusLabel & "s"
				GGlobal.GRCI.CR.ReportTitle = GGlobal.GRCI.CR.WindowTitle
				' The parameter text has the form name;value;TRUE, here PCompany with "Name
				' (Code)".
				GGlobal.GRCI.CR.ParameterFields(0) = "PCompany;" & Company.Name.Value & " (" & Company.Code.Value & ");TRUE"
				GGlobal.GRCI.CR.FFormulas(1) = "FRHDate='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLFRHDate)) & "'"
				GGlobal.GRCI.CR.FFormulas(2) = "FRHCode='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLFRHCode)) & "'"
				GGlobal.GRCI.CR.FFormulas(3) = "FRHCurrency='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLFRHCurrency)) & "'"
				' The client heading is passed through GB.Tabul with NBSPACE (13), and the
				' name-surname heading is appended, so both headings share one formula.
				GGlobal.GRCI.CR.FFormulas(4) = "FRHClient='" & GBasicGBGlobal_definst.GB.Tabul(GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLFRHClient)), NBSPACE) & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLFRHNameSurname)) & "'"
				GGlobal.GRCI.CR.FFormulas(5) = "FRHPaymentType='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLFRHPaymentType)) & "'"
				GGlobal.GRCI.CR.FFormulas(6) = "FRHReference='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLFRHReference)) & "'"
				GGlobal.GRCI.CR.FFormulas(7) = "FRHAmount='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderList, EPaymentOrderList.ERLFRHAmount)) & "'"
				' List amounts use the main currency's format, not PaymentCurrency.
				GGlobal.GRCI.CR.FFormulas(8) = "FFormat='" & GDataGDGlobal_definst.GD.MainCurrency.CFormat.VBtoCR & "'"
				Dim sCodeAlpha As String
				sCodeAlpha = GDataGDGlobal_definst.GD.MainCurrency.CodeAlpha.VBtoCR
				' When WithBlank is set, a space separates the code from the amount. Code XY
				' becomes "XY " when the symbol comes first and " XY" when it comes after.
				If GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value Then
					If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value Then
						sCodeAlpha = sCodeAlpha & " "
					Else
						sCodeAlpha = " " & sCodeAlpha
					End If
				End If
				GGlobal.GRCI.CR.FFormulas(9) = "FCodeAlpha='" & sCodeAlpha & "'"
				GGlobal.GRCI.CR.FFormulas(10) = "FSymbolPlace='" & IIf(GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value, "Before", "After") & "'"
			Case 1
				GGlobal.GRCI.CR.WindowTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDTitle)
				GGlobal.GRCI.CR.ReportTitle = GGlobal.GRCI.CR.WindowTitle
				
				GGlobal.GRCI.CR.ParameterFields(0) = "PCompanyName;" & Company.Name.Value & ";TRUE"
				
				GGlobal.GRCI.CR.FFormulas(1) = "FRHPaymentCode='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHPaymentCode)) & "'"
				GGlobal.GRCI.CR.FFormulas(2) = "FRHRecord='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHRecord)) & "'"
				GGlobal.GRCI.CR.FFormulas(3) = "FRHPaymentDate='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHPaymentDate)) & "'"
				GGlobal.GRCI.CR.FFormulas(4) = "FRHEndValidity='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHEndValidityDate)) & "'"
				GGlobal.GRCI.CR.FFormulas(5) = "FRHClient='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHClient)) & "'"
				GGlobal.GRCI.CR.FFormulas(6) = "FRHEncash='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHEncash)) & "'"
				GGlobal.GRCI.CR.FFormulas(7) = "FRHCancel='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHCancel)) & "'"
				GGlobal.GRCI.CR.FFormulas(8) = "FRHReason='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHReason)) & "'"
				GGlobal.GRCI.CR.FFormulas(9) = "FRHPaymentType='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHPaymentType)) & "'"
				GGlobal.GRCI.CR.FFormulas(10) = "FRHRef='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHRef)) & "'"
				GGlobal.GRCI.CR.FFormulas(11) = "FRHComment='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHComment)) & "'"
				GGlobal.GRCI.CR.FFormulas(12) = "FRHAmount='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderDetail, EOrderDetail.ERDFRHAmount)) & "'"
				' In the detail layout, StatusLabel becomes its own heading instead of being added
				' to the title.
				GGlobal.GRCI.CR.FFormulas(13) = "FRHInternalStatus='" & GBasicGBGlobal_definst.GB.VBtoCR(StatusLabel) & "'"
				' The format and code come from PaymentCurrency, meaning the currency of the last
				' row loaded. If no currency was found, the field keeps what it held before.
				GGlobal.GRCI.CR.FFormulas(14) = "FFormat='" & PaymentCurrency.CFormat.VBtoCR & "'"
				Dim sCodeAlphaOR As String
				sCodeAlphaOR = PaymentCurrency.CodeAlpha.VBtoCR
				' Spacing and side still follow GD.MainCurrency's WithBlank and SymbolFirst, not
				' PaymentCurrency's.
				If GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value Then
					If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value Then
						sCodeAlphaOR = sCodeAlphaOR & " "
					Else
						sCodeAlphaOR = " " & sCodeAlphaOR
					End If
				End If
				GGlobal.GRCI.CR.FFormulas(15) = "FCodeAlpha='" & sCodeAlphaOR & "'"
				GGlobal.GRCI.CR.FFormulas(16) = "FSymbolPlace='" & IIf(GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value, "Before", "After") & "'"
		End Select
		' The file path is GB.G7Path, a backslash, then PathFile as read above or as passed in
		' when neither case matched.
		GGlobal.GRCI.CR.ReportFileName = GBasicGBGlobal_definst.GB.G7Path & "\" & PathFile
		GGlobal.GRCI.CR.WindowState = System.Windows.Forms.FormWindowState.Maximized
		GGlobal.GRCI.CR.Destination = dest
		GGlobal.GRCI.InitCR()
		' Action is set last, after InitCR and every property above.
		GGlobal.GRCI.CR.Action = 1
	End Sub
	
	''' <summary>
	''' Releases the shared currency object.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		PaymentCurrency = Nothing
	End Sub
End Class
