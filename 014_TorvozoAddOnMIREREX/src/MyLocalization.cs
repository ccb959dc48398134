/*
 * Builds the localization database file name from the executing assembly's name.
 */
using System;
using System.Reflection;

namespace Torvozo.AddOnMIREREX
{
	static class MyLocalization
	{
		public static String MdbFileName
		{
			get { return Assembly.GetExecutingAssembly().GetName().Name + ".mdb"; }
		}
	}
}
