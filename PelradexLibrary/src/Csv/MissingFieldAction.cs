namespace PelradexLibrary.Csv
{
	// Defines how {Text}CsvReader handles acsv file where a row has fewer fields
	// than the header of the data.
	public enum MissingFieldAction
	{
		ParseError,		// By default treat missing trailing fields as an error.
		ReplaceByEmpty,	// Replace all missing trailing fields for empty string
		ReplaceByNull,	// Replace all missing trailing fields for a null reference object
	}
}//namespace PelradexLibrary.Csv
