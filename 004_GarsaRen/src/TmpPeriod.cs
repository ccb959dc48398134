namespace GarsaRen
{
    using System;

    /// <summary>
    /// A period of a validity calendar while it is built from the catalogue's time periods: the
    /// range it covers (StartDate, EndDate) inside the window it is sold in (ValidFrom, ValidTo).
    /// </summary>
    internal class TmpPeriod : GData.GPeriod
    {
        public DateTime ValidFrom;
        public DateTime ValidTo;
    }
}
