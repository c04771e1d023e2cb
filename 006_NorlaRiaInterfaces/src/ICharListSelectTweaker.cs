namespace NorlaRia.Interfaces
{
	/// <summary>
	/// Interface for select tweaker based on list of characters.
	/// </summary>
	public interface ICharListSelectTweaker
	{
		/// <summary>
		/// Name of a tweaker.
		/// </summary>
		string Name { get; }

		/// <summary>
		/// List of characters to be chosen.
		/// </summary>
		char[] List1 { get; set; }

		/// <summary>
		/// List of characters that result will be stripped from.
		/// </summary>
		char[] List2 { get; set; }

		/// <summary>
		/// Applies changes done by method.
		/// </summary>
		void Apply(); // Apply instead of Save, because doesn't save in registry

		/// <summary>
		/// Description of a tweake.
		/// </summary>
		string Description { get; }

	}
}
