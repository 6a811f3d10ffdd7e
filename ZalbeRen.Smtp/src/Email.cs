namespace ZalbeRen.Smtp
{
	/// <summary>
	/// Represents an email address and a display name
	/// </summary>
	public class Email
	{
		private string address;
		private string name;

		/// <summary>
		/// Email object
		/// </summary>
		/// <param name="address">Email address</param>
		public Email(string address):this(address, address)
		{
		}

		/// <summary>
		/// Email object
		/// </summary>
		/// <param name="address">Email address</param>
		/// <param name="name">Display name</param>
		public Email(string address, string name)
		{
			this.Address = address;
			this.Name = name;
		}

		/// <summary>
		/// Email address
		/// </summary>
		public string Address
		{
			get
			{
				return address;
			}
			set
			{
				address = value;
			}
		}

		/// <summary>
		/// Display name
		/// </summary>
		public string Name
		{
			get
			{
				return name;
			}
			set
			{
				name = value;
			}
		}
	}		
}
