/*
 * Holds a first and last name as two string properties, both starting as empty strings rather than
 * null.
 */
using System;

namespace RallaLor.Framework.License
{
	public sealed class License
	{
		private String firstname = "";
		private String lastname = "";

		public String Firstname
		{
			get
			{
				return this.firstname;
			}
			set
			{
				this.firstname = value;
			}
		}

		public String Lastname
		{
			get
			{
				return this.lastname;
			}
			set
			{
				this.lastname = value;
			}
		}
	}
}
