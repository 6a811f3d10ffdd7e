using System;

namespace ZalbeRen.Smtp
{
	/// <summary>
	/// Enum Charset responsible to config character set and its conversions
	/// </summary>
	public enum Charset
	{
		/// <summary>
		/// Latin-like character set, "Observation: UTF-16 is not supported"
		/// </summary>
		iso_8859_1,

		/// <summary>
		/// Most extended universal character set in everyday use
		/// </summary>
		utf_8,

		/// <summary>
		/// ANSI character set
		/// </summary>
		us_ascii

	};
}
