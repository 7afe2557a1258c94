namespace PelradexLibrary.Csv
{
	// Defines how {Text}CsvReader handles parse errors in a csv file.
	public enum ParseErrorAction
	{
		RaiseEvent,			// Raise the ParseError event (This is the default)
		AdvanceToNextLine,	// Ignore and advance to the next line
		ThrowException,		// Throw an exception
	}
}//namespace PelradexLibrary.Csv
