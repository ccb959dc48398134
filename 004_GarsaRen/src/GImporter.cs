/*
 * Builds local master data from an imported catalogue: a default sale profile, product and ticket
 * groups, the company and cash desk names, and purchase validity calendars. Most create steps look
 * a record up by an external reference built with GGBasic.FormatId from a company code or
 * catalogue id plus a fixed key, and add the record only when the lookup finds none. When a lookup
 * returns null or no code can be allocated, the step traces the error, raises ErrorEventEvent and
 * returns false. Validity periods become TmpPeriod lists through MakeFlexiblePeriods, which
 * recurses through the And, Or and Not helpers; ImportValidityCalendar then stores each non-empty
 * list under a new calendar and period type.
 */
using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using System.Collections;

using GData;
using GBasic;
using GBasicCS;
using GarsaRen;
using DALTALIN;
using DALTALIN.InventoryService;
using GSDControl;

using GDevice;

namespace GarsaRen
{
	public partial class GImporter
	{
		#region Create Methods
		/// <summary>
		/// Makes sure the company has one default sale profile, keyed by company code plus
		/// DEFSALPROF. With no match it creates and links a new one. With exactly one match, and
		/// only while firstShot is set, it unlinks the price groups that came from this catalogue.
		/// With more than one match it changes nothing and still returns true.
		/// </summary>
		private bool CreateSaleProfile(ContractorCatalogue ContCat)
		{
			GBasic.GBString extRef = new GBasic.GBString(GGBasic.FormatId(GGlobal.GDTAI.Company.Code, new GBString(DEFSALPROF)));
			GData.GCashDeskModel saleProfile = new GData.GCashDeskModel();
			GBasic.GGenericCollection<GData.GCashDeskModel> saleProfiles;
			// A null result means the lookup itself failed, not that nothing was found; the error
			// is read from the data layer's last error.
			saleProfiles = GData.GCashDeskModel.FindByExternalRef(extRef);
			if (saleProfiles == null)
			{
				GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.MyGdata.GD.Error.message.Message);
				ErrorEventEvent?.Invoke(GGlobal.MyGdata.GD.Error);
				return false;
			}

			if (saleProfiles.Count == 0)
			{
				// The code generator works on a ref string seeded from the new profile's current
				// code, and its output is copied back even when it reports failure.
				string profileCode = saleProfile.Code.Value;
				bool gotCode = GData.GCodeGenerator.GetNextCashDeskModelCode(GGlobal.GDTAI.Company, ref profileCode);
				saleProfile.Code.Value = profileCode;
				if (gotCode)
				{
					saleProfile.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
					saleProfile.ExternalRef.Value = extRef.Value;
					// The sale channel name is preferred; GetSaleChanelName returns an empty
					// string when the channel is unknown, so the localized fixed label is used
					// instead.
					saleProfile.Label.Value = GetSaleChanelName();
					if (string.IsNullOrEmpty(saleProfile.Label.Value))
					{
						saleProfile.Label.Value = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCashDeskModel);
					}
					saleProfile.Geographic.Value = false;
					saleProfile.LockContractCustomer.Value = false;
					saleProfile.Valid.Value = true;
					bool isNew = false;
					// The AddNew result is only traced, so linking to the company below is
					// attempted whether or not the insert succeeded.
					bool added = saleProfile.AddNew(ref isNew);
					GGlobal.Trace.Print(TraceLevel.cVERBOSE, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCreateSaleProfile) + " " + saleProfile.Label.Value + " ==> " + added.ToString());
					//Link with the company
					GBasic.GBBoolean isSubordinned = new GBBoolean(true);
					isNew = false;
					// Links the profile to the current company as a subordinate record; isNew is
					// reset first because the same variable was passed by ref to AddNew.
					saleProfile.LinkCompany(ref GGlobal.GDTAI.Company, ref isSubordinned, ref isNew);
				}
				else
				{
					GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
					ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
					return false;
				}
			}
			else if ((saleProfiles.Count == 1) && firstShot)
			{
				//remove all cat link, there are others with valid from and valid to
				saleProfile = saleProfiles[1];
				GBasic.GCollectionGCodeAndCompany codePGList = new GBasic.GCollectionGCodeAndCompany();
				bool rp = saleProfile.GetAllowedPGList(ref codePGList);
				if (rp)
				{
					foreach (GBasic.GCodeAndCompany codeComp in codePGList)
					{
						GData.GPriceGroup pg = new GData.GPriceGroup();
						GBasic.GBString pgCompany = new GBasic.GBString(codeComp.CompanyCode);
						GBasic.GBString pgCode = new GBasic.GBString(codeComp.Code);
						// Each allowed price group is reloaded by company and code so its external
						// reference and label can be read.
						bool b = pg.Find(ref pgCompany, ref pgCode);
						if (b)
						{
							//remove only the cat link
							if (pg.ExternalRef.Value.Contains(ContCat.CatalogId))
							{
								bool inTransaction = false;
								rp = saleProfile.UnLinkPriceGroup(ref pg, ref inTransaction);
								GGlobal.Trace.Print(TraceLevel.cVERBOSE, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblUpdateSaleProfile) + " " + saleProfile.Label.Value + " Unlink " + pg.Label.Value + " ==> " + rp.ToString());
							}
						}
					}
				}
			}
			// Cleared on every successful exit, so the unlink pass above runs only until firstShot
			// is set again elsewhere.
			firstShot = false;
			return true;
		}

		/// <summary>
		/// Renames the current company in place and saves it; an empty label returns false without
		/// touching the record.
		/// </summary>
		private bool UpdateCompany(string CompanyLabel)
		{
			if (string.IsNullOrEmpty(CompanyLabel)) return false;

			GGlobal.GDTAI.Company.Name.Value = CompanyLabel;
			bool inTransaction = false;
			return GGlobal.GDTAI.Company.Update(ref inTransaction);
		}

		/// <summary>
		/// Relabels the cash desk bound to this computer. Returns false for an empty name or when
		/// no cash desk is bound, otherwise the result of Update.
		/// </summary>
		private bool UpdateCashDesk(string POS_Name)
		{
			if (string.IsNullOrEmpty(POS_Name)) return false;

			GData.GCashDesk computerCashDesk = GDataProxy.GetThisComputerCashDesk();
			if (computerCashDesk != null)
			{
				computerCashDesk.Label.Value = POS_Name;
				bool inTransaction = false;
				return computerCashDesk.Update(ref inTransaction);
			}
			else
				return false;
		}

		/// <summary>
		/// Chooses the name for this computer's cash desk. Without a configured point of sale it
		/// uses the sale channel name, which may be empty and then makes UpdateCashDesk return
		/// false. Otherwise it uses the remote point of sale's name, or the configured string
		/// itself when the remote lookup finds nothing.
		/// </summary>
		private bool ImportCashDeskName()
		{
			if (string.IsNullOrEmpty(GGlobal.GDTAI.Connector.PointOfSale))
			{
				return UpdateCashDesk(GetSaleChanelName());
			}
			else
			{
				// The point-of-sale lookup needs the configuration service, so a connection is
				// opened first when none exists, and the step fails if it cannot connect.
				if (GGlobal.ConfigServ == null)
				{
					//cannot update payment mean without connection
					if (!GGlobal.GDTAI.ConnectConfig()) return false;
				}

				//Get POS by its name
				DALTALIN.SalesConfigurationService.PointOfSale TargetPointOfSale = GAccessControlDTA.GetPointOfSaleByName(GGlobal.GDTAI.Connector.PointOfSale);
				if (TargetPointOfSale != null)
				{
					return UpdateCashDesk(TargetPointOfSale.Name);
				}
				else
				{
					return UpdateCashDesk(GGlobal.GDTAI.Connector.PointOfSale);
				}
			}
		}

		/// <summary>
		/// Looks up the connector's sale channel by name and returns its name, or an empty string
		/// when it is not found.
		/// </summary>
		private string GetSaleChanelName()
		{
			DALTALIN.SalesConfigurationService.NamedClient saleChanel = GAccessControlDTA.GetSaleChannelByName(GGlobal.GDTAI.Connector.SaleChannel());
			if (saleChanel != null)
			{
				return saleChanel.Name;
			}
			else
				return string.Empty;
		}

		/// <summary>
		/// Ensures one product group per catalogue, keyed by catalogue id plus MAINPROD, then four
		/// company-wide "other" groups keyed by company code plus the merchandise, paper ticket,
		/// controlled ticket and package keys. The catalogue group is created or relabeled; the
		/// company groups are only created when missing and are left as they are when found.
		/// </summary>
		private bool CreateGroup(ContractorCatalogue ContCat, Catalog Cat)
		{
			GData.GGroup group = new GData.GGroup();
			GGenericCollection<GGroup> groups;
			// The catalogue group is keyed by catalogue id rather than company code, so each
			// imported catalogue gets its own product group.
			GBasic.GBString extRef = new GBasic.GBString(GGBasic.FormatId(new GBasic.GBString(ContCat.CatalogId), new GBString(MAINPROD)));

			if (Cat.PriceCategories == null || Cat.PriceCategories.Length > 0)
			{
				groups = GData.GGroup.FindByExternalRef(extRef);
				if (groups == null)
				{
					GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.MyGdata.GD.Error.message.Message);
					ErrorEventEvent?.Invoke(GGlobal.MyGdata.GD.Error);
					return false;
				}

				if (groups.Count == 0)
				{
					string groupCode = group.Code.Value;
					bool gotCode = GData.GCodeGenerator.GetNextGroupCode(GGlobal.GDTAI.Company, GData.GDeclaration.EGroupTypeCode.cPRODUCT, ref groupCode);
					group.Code.Value = groupCode;
					if (gotCode)
					{
						group.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
						group.ExternalRef.Value = extRef.Value;
						group.GroupType_Code = GGlobal.MyGdata.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.cPRODUCT);
						group.Label.Value = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblGroupOfSellableProduct);

						// With several contractors the contractor name is appended in braces so
						// their groups can be told apart; with one contractor the plain label is
						// kept.
						if (NumberOfContractors > 1)
						{
							group.Label.Value += GetBracedText(ContCat.Name);
						}

						bool added = group.AddNew(false);
						GGlobal.Trace.Print(TraceLevel.cVERBOSE, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCreateProductGroup) + " " + group.Label.Value + " ==> " + added.ToString());
					}
					else
					{
						GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
						ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
						return false;
					}
				}
				else if (groups.Count == 1)
				{
					// An existing group is refreshed with the current label, which picks up a
					// change in the number of contractors or in the contractor name.
					group = groups[1];
					group.Label.Value = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblGroupOfSellableProduct);

					if (NumberOfContractors > 1)
					{
						group.Label.Value += GetBracedText(ContCat.Name);
					}

					bool updated = group.Update(false);
					GGlobal.Trace.Print(TraceLevel.cVERBOSE, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblUpdateProductGroup) + " " + group.Label.Value + " ==> " + updated.ToString());
				}
			}

			// From here the same group instance is refilled for each missing company group. Each
			// block overwrites code, company, external reference, type and label before AddNew,
			// and the code generator is seeded with whatever code the instance holds.
			extRef = new GBasic.GBString(GGBasic.FormatId(GGlobal.GDTAI.Company.Code, new GBString(GAccessControlDTA.Merchandize_Group)));
			groups = GGroup.FindByExternalRef(extRef);
			if (groups == null)
			{
				GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.MyGdata.GD.Error.message.Message);
				ErrorEventEvent?.Invoke(GGlobal.MyGdata.GD.Error);
				return false;
			}

			if (groups.Count == 0)
			{
				string groupCode = group.Code.Value;
				// The four company-wide groups all use the cOTHER group type and differ only in
				// their external key and label.
				bool gotCode = GData.GCodeGenerator.GetNextGroupCode(GGlobal.GDTAI.Company, GData.GDeclaration.EGroupTypeCode.cOTHER, ref groupCode);
				group.Code.Value = groupCode;
				if (gotCode)
				{
					group.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
					group.ExternalRef.Value = extRef.Value;
					group.GroupType_Code = GGlobal.MyGdata.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.cOTHER);
					group.Label.Value = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblMerchandize);
					bool added = group.AddNew(false);
					GGlobal.Trace.Print(TraceLevel.cVERBOSE, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCreateProductGroup) + " " + group.Label.Value + " ==> " + added.ToString());
				}
				else
				{
					GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
					ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
					return false;
				}
			}

			extRef = new GBasic.GBString(GGBasic.FormatId(GGlobal.GDTAI.Company.Code, new GBString(GAccessControlDTA.PaperTicket_Group)));
			groups = GGroup.FindByExternalRef(extRef);
			if (groups == null)
			{
				GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.MyGdata.GD.Error.message.Message);
				ErrorEventEvent?.Invoke(GGlobal.MyGdata.GD.Error);
				return false;
			}

			if (groups.Count == 0)
			{
				string groupCode = group.Code.Value;
				bool gotCode = GData.GCodeGenerator.GetNextGroupCode(GGlobal.GDTAI.Company, GData.GDeclaration.EGroupTypeCode.cOTHER, ref groupCode);
				group.Code.Value = groupCode;
				if (gotCode)
				{
					group.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
					group.ExternalRef.Value = extRef.Value;
					group.GroupType_Code = GGlobal.MyGdata.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.cOTHER);
					group.Label.Value = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblPaperTicket);
					bool added = group.AddNew(false);
					GGlobal.Trace.Print(TraceLevel.cVERBOSE, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCreateProductGroup) + " " + group.Label.Value + " ==> " + added.ToString());
				}
				else
				{
					GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
					ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
					return false;
				}
			}

			extRef = new GBasic.GBString(GGBasic.FormatId(GGlobal.GDTAI.Company.Code, new GBString(GAccessControlDTA.Controlled_Group)));
			groups = GGroup.FindByExternalRef(extRef);
			if (groups == null)
			{
				GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.MyGdata.GD.Error.message.Message);
				ErrorEventEvent?.Invoke(GGlobal.MyGdata.GD.Error);
				return false;
			}

			if (groups.Count == 0)
			{
				string groupCode = group.Code.Value;
				bool gotCode = GData.GCodeGenerator.GetNextGroupCode(GGlobal.GDTAI.Company, GData.GDeclaration.EGroupTypeCode.cOTHER, ref groupCode);
				group.Code.Value = groupCode;
				if (gotCode)
				{
					group.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
					group.ExternalRef.Value = extRef.Value;
					group.GroupType_Code = GGlobal.MyGdata.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.cOTHER);
					group.Label.Value = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblControlledTicket);
					bool added = group.AddNew(false);
					GGlobal.Trace.Print(TraceLevel.cVERBOSE, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCreateProductGroup) + " " + group.Label.Value + " ==> " + added.ToString());
				}
				else
				{
					GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
					ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
					return false;
				}
			}

			extRef = new GBasic.GBString(GGBasic.FormatId(GGlobal.GDTAI.Company.Code, new GBString(GAccessControlDTA.Package_Group)));
			groups = GGroup.FindByExternalRef(extRef);
			if (groups == null)
			{
				GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.MyGdata.GD.Error.message.Message);
				ErrorEventEvent?.Invoke(GGlobal.MyGdata.GD.Error);
				return false;
			}

			if (groups.Count == 0)
			{
				string groupCode = group.Code.Value;
				bool gotCode = GData.GCodeGenerator.GetNextGroupCode(GGlobal.GDTAI.Company, GData.GDeclaration.EGroupTypeCode.cOTHER, ref groupCode);
				group.Code.Value = groupCode;
				if (gotCode)
				{
					group.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
					group.ExternalRef.Value = extRef.Value;
					group.GroupType_Code = GGlobal.MyGdata.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.cOTHER);
					group.Label.Value = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblPackage);
					bool added = group.AddNew(false);
					GGlobal.Trace.Print(TraceLevel.cVERBOSE, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCreateProductGroup) + " " + group.Label.Value + " ==> " + added.ToString());
				}
				else
				{
					GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
					ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
					return false;
				}
			}

			return true;
		}

		/// <summary>
		/// Creates a purchase calendar for each validity period of the catalogue that yields at
		/// least one TmpPeriod. Each calendar gets a period type with a fixed code and then one
		/// record per period. No lookup by external reference is done here, so each call adds new
		/// calendars. The first failure returns false, and records already added in earlier passes
		/// stay in place.
		/// </summary>
		private bool ImportValidityCalendar(ContractorCatalogue Contcat, Catalog cat)
		{
			Dictionary<string, TimePeriod> slots = GetValidityPeriodList(cat);

			// A catalogue with no validity periods counts as success.
			if ((slots == null) || (slots.Count == 0)) return true;

			foreach (KeyValuePair<string, TimePeriod> daPer in slots)
			{
				TimePeriod per = daPer.Value;
				// A null or empty list, for example from an unhandled monthly or yearly series,
				// skips the period without creating a calendar.
				List<TmpPeriod> allPeriods = MakeFlexiblePeriods(per, cat);

				if (allPeriods != null && allPeriods.Count > 0)
				{
					GData.GCalendar calendar = new GData.GCalendar();
					string calendarCode = calendar.Code.Value;
					bool gotCode = GData.GCodeGenerator.GetNextCalendarCode(GGlobal.GDTAI.Company, ref calendarCode);
					calendar.Code.Value = calendarCode;
					if (!gotCode)
					{
						GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
						ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
						return false;
					}

					calendar.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
					calendar.CType = GData.GDeclaration.ECalendarType.cPURCHAS;
					// The external reference combines catalogue id and period id, so calendars
					// from different catalogues do not share a reference even when their period
					// ids match.
					GBasic.GBString extRef = new GBasic.GBString(GGBasic.FormatId(new GBasic.GBString(Contcat.CatalogId), new GBasic.GBString(per.Id)));
					calendar.ExternalRef.Value = extRef.Value;
					calendar.Label.Value = GetLocText(per.Name);
					if (string.IsNullOrEmpty(calendar.Label.Value))
					{
						calendar.Label.Value = "Validity Calendar";
					}
					bool IsNew = false;
					if (!calendar.AddNew(ref IsNew))
					{
						GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
						ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
						return false;
					}

					GData.GPeriodType PerType = new GData.GPeriodType();
					PerType.Calendar_Code.Value = calendar.Code.Value;
					PerType.Calendar_Type = calendar.CType;
					// Every calendar gets a period type with the same fixed code and label; the
					// calendar code and company keep these apart.
					PerType.Code.Value = "GESKI";
					PerType.CompanyCode.Value = calendar.CompanyCode.Value;
					PerType.ExternalRef.Value = calendar.ExternalRef.Value;
					PerType.Label.Value = "GESKI";
					IsNew = false;
					if (!PerType.AddNew(ref IsNew))
					{
						GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
						ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
						return false;
					}

					//To write a periods in a GDTA DB
					foreach (TmpPeriod tmpPer in allPeriods)
					{
						tmpPer.Calendar_Code.Value = calendar.Code.Value;
						tmpPer.Calendar_Type = calendar.CType;
						tmpPer.CompanyCode.Value = calendar.CompanyCode.Value;
						tmpPer.PeriodType_Code.Value = PerType.Code.Value;
						IsNew = false;
						if (!tmpPer.AddNew(ref IsNew))
						{
							GGlobal.Trace.Print(TraceLevel.cERROR, GGlobal.GDTAI.Error.message.Message);
							ErrorEventEvent?.Invoke(GGlobal.GDTAI.Error);
							return false;
						}
					}
				}
			}

			return true;
		}

		/// <summary>
		/// Make tmp period set from a catalog time period
		/// </summary>
		private List<TmpPeriod> MakeFlexiblePeriods(TimePeriod time, Catalog Cat)
		{
			List<TmpPeriod> lstPeriod = null;

			if (time != null)
			{
				if (time is TimeRange)
				{
					lstPeriod = new List<TmpPeriod>();
					TmpPeriod TimePer;
					TimeRange range = (TimeRange)time;
					TimePer = new TmpPeriod();
					TimePer.ValidFrom = DateAndTime.Today;
					TimePer.ValidTo = GGlobal.MyGdata.GD.GDConfig.EndDate.Value;
					TimePer.EndDate.Value = range.End;
					TimePer.StartDate.Value = range.Start;
					lstPeriod.Add(TimePer);
				}
				else if (time is AndTimePeriodNode)
				{
					AndTimePeriodNode andNode = (AndTimePeriodNode)time;
					lstPeriod = MakePeriodsFromAndNode(andNode, Cat);
				}
				else if (time is OrTimePeriodNode)
				{
					OrTimePeriodNode orNode = (OrTimePeriodNode)time;
					lstPeriod = MakePeriodsFromOrNode(orNode, Cat);
				}
				else if (time is NotTimePeriodNode)
				{
					NotTimePeriodNode notNode = (NotTimePeriodNode)time;
					lstPeriod = MakePeriodsFromNotNode(notNode, Cat);
				}
				else if (time is TimePeriodSeriesBase)
				{
					if (time is DailyTimePeriodSeries)
					{
						//Hit in no forbiden day, nothing
						DailyTimePeriodSeries dtps = (DailyTimePeriodSeries)time;
						Dictionary<System.DayOfWeek, bool> forbiden = new Dictionary<System.DayOfWeek, bool>();
						// A daily series is expanded with an empty forbidden-day map, so no
						// weekday is excluded.
						lstPeriod = MakePeriodsFromTimeSeries(dtps, forbiden);
					}
					else if (time is WeekdayTimePeriodSeries)
					{
						WeekdayTimePeriodSeries wtps = (WeekdayTimePeriodSeries)time;
						//hit in forbiden days
						Dictionary<DayOfWeek, bool> forbiden = GetForbidenDay(wtps);
						lstPeriod = MakePeriodsFromTimeSeries(wtps, forbiden);
					}
					else if (time is MonthlyTimePeriodSeries)
					{
						MonthlyTimePeriodSeries mtps = (MonthlyTimePeriodSeries)time;
						if (MessageEventEvent != null)
						{
							MessageEventEvent(GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrUnmanagedDataType) + " (" + mtps.GetType().FullName + ") : " + GetLocText(time.Name));
						}
					}
					else if (time is YearlyTimePeriodSeries)
					{
						YearlyTimePeriodSeries ytps = (YearlyTimePeriodSeries)time;
						if (MessageEventEvent != null)
						{
							MessageEventEvent(GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrUnmanagedDataType) + " (" + ytps.GetType().FullName + ") : " + GetLocText(time.Name));
						}
					}
				}
			}
			return lstPeriod;
		}

		/// <summary>
		/// Using JAVA algorithm with my collection for TmpPeriod
		/// </summary>
		private List<TmpPeriod> MakePeriodsFromNotNode(NotTimePeriodNode atn, Catalog Cat)
		{
			TimePeriod tp = GetTimePeriod(Cat, atn.TimePeriodId);
			if (tp == null)
			{
				return null;
			}
			else
			{
				List<TmpPeriod> lst = MakeFlexiblePeriods(tp, Cat);
				if (lst == null)
				{
					return null;
				}
				List<TmpPeriod> negation = new List<TmpPeriod>();
				TmpPeriod p = null;

				foreach (TmpPeriod per in lst)
				{
					if (negation.Count == 0)
					{
						p = new TmpPeriod();
						p.StartDate.Value = per.ValidFrom;
					}
					// The open gap p is closed at this period's start; on later passes p is the
					// gap begun at the previous period's end.
					p.EndDate.Value = per.StartDate.Value;
					negation.Add(p);
					p = new TmpPeriod();
					p.StartDate.Value = per.EndDate.Value;
					p.EndDate.Value = per.ValidTo;
				}

				if (p != null) negation.Add(p);

				return negation;
			}
		}

		/// <summary>
		/// Using JAVA algorithm with my collection for TmpPeriod
		/// </summary>
		private List<TmpPeriod> MakePeriodsFromAndNode(AndTimePeriodNode atn, Catalog Cat)
		{
			TimePeriod tp1 = GetTimePeriod(Cat, atn.TimePeriod1Id);
			if (tp1 == null)
			{
				return null;
			}
			else
			{
				List<TmpPeriod> lstA = MakeFlexiblePeriods(tp1, Cat);
				if (lstA == null)
				{
					return null;
				}

				TimePeriod tp2 = GetTimePeriod(Cat, atn.TimePeriod2Id);
				if (tp2 == null)
				{
					return null;
				}
				else
				{
					List<TmpPeriod> lstB = MakeFlexiblePeriods(tp2, Cat);
					if (lstB == null)
					{
						return null;
					}
					else
					{
						return MergePeriodAnd(lstA, lstB);
					}
				}
			}
		}

		/// <summary>
		/// Intersects two period lists pair by pair, so the result can hold up to one period per
		/// pair. Only strict overlaps count. Example: 2-8 and 5-12 give 5-8, but 2-5 and 5-9 only
		/// touch and give nothing. The results are neither sorted nor merged.
		/// </summary>
		private List<TmpPeriod> MergePeriodAnd(List<TmpPeriod> lst, List<TmpPeriod> lst2)
		{
			List<TmpPeriod> lstPer = new List<TmpPeriod>();

			foreach (TmpPeriod A in lst)
			{
				foreach (TmpPeriod B in lst2)
				{
					if (DateTime.Compare(A.EndDate.Value, B.StartDate.Value) > 0 &&
						DateTime.Compare(A.StartDate.Value, B.EndDate.Value) < 0)
					{
						TmpPeriod TimPer = new TmpPeriod();
						// The intersection starts at the later of the two starts and, below, ends
						// at the earlier of the two ends.
						if (DateTime.Compare(B.StartDate.Value, A.StartDate.Value) >= 0)
							TimPer.StartDate.Value = B.StartDate.Value;
						else
							TimPer.StartDate.Value = A.StartDate.Value;
						if (DateTime.Compare(B.EndDate.Value, A.EndDate.Value) <= 0)
							TimPer.EndDate.Value = B.EndDate.Value;
						else
							TimPer.EndDate.Value = A.EndDate.Value;
						lstPer.Add(TimPer);
					}
				}
			}
			return lstPer;

		}

		/// <summary>
		/// Using JAVA algorithm with my collection for TmpPeriod
		/// </summary>
		private List<TmpPeriod> MakePeriodsFromOrNode(OrTimePeriodNode atn, Catalog Cat)
		{
			TimePeriod tp1 = GetTimePeriod(Cat, atn.TimePeriod1Id);
			if (tp1 == null)
			{
				return null;
			}
			else
			{
				List<TmpPeriod> lstA = MakeFlexiblePeriods(tp1, Cat);
				if (lstA == null)
				{
					return null;
				}

				TimePeriod tp2 = GetTimePeriod(Cat, atn.TimePeriod2Id);
				if (tp2 == null)
				{
					return null;
				}
				else
				{
					List<TmpPeriod> lstB = MakeFlexiblePeriods(tp2, Cat);
					if (lstB == null)
					{
						return null;
					}
					else
					{
						return MergePeriodOr(lstA, lstB);
					}
				}
			}
		}
		#endregion

	}
}
