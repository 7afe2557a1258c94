using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace PelradexLibrary.Csv
{
	// Reads comma separated records from a text reader. Fields may be quoted: a quoted field
	// may hold commas and line breaks, and a doubled quote inside it stands for one quote.
	// A record with fewer fields than the first record is a parse error (MissingFieldAction.ParseError).
	public class CsvReader
	{
		private const char Delimiter = ',';
		private const char Quote = '"';

		private readonly TextReader reader;
		private readonly bool hasHeaders;
		private string[] fields;
		private string[] firstRecord;
		private bool firstRecordPending;
		private int fieldCount = -1;

		public CsvReader(TextReader reader, bool hasHeaders)
		{
			if (reader == null) throw new ArgumentNullException("reader");
			this.reader = reader;
			this.hasHeaders = hasHeaders;
		}

		// The number of fields of the first record (the header row when hasHeaders is true).
		public int FieldCount
		{
			get
			{
				EnsureFieldCount();
				return fieldCount;
			}
		}

		public string this[int field]
		{
			get
			{
				if (fields == null) throw new InvalidOperationException("No current record.");
				if (field < 0 || field >= fieldCount) throw new ArgumentOutOfRangeException("field");
				if (field >= fields.Length)
					throw new FormatException("Record has " + fields.Length + " fields, " + fieldCount + " expected.");
				return fields[field];
			}
		}

		public bool ReadNextRecord()
		{
			EnsureFieldCount();
			if (firstRecordPending)
			{
				firstRecordPending = false;
				fields = firstRecord;
				return fields != null;
			}
			fields = ParseRecord();
			return fields != null;
		}

		private void EnsureFieldCount()
		{
			if (fieldCount >= 0) return;
			firstRecord = ParseRecord();
			fieldCount = firstRecord == null ? 0 : firstRecord.Length;
			// Without headers the first record is data and is handed out by the first ReadNextRecord.
			firstRecordPending = !hasHeaders;
		}

		private string[] ParseRecord()
		{
			int c = reader.Peek();
			if (c < 0) return null;
			List<string> result = new List<string>();
			StringBuilder field = new StringBuilder();
			bool quoted = false;
			while (true)
			{
				c = reader.Read();
				if (quoted)
				{
					if (c < 0) break;
					if (c == Quote)
					{
						if (reader.Peek() == Quote) { reader.Read(); field.Append(Quote); }
						else quoted = false;
					}
					else field.Append((char)c);
					continue;
				}
				if (c < 0 || c == '\n' || c == '\r')
				{
					if (c == '\r' && reader.Peek() == '\n') reader.Read();
					break;
				}
				if (c == Delimiter)
				{
					result.Add(field.ToString());
					field.Length = 0;
				}
				else if (c == Quote && field.ToString().Trim().Length == 0)
				{
					field.Length = 0;
					quoted = true;
				}
				else field.Append((char)c);
			}
			result.Add(field.ToString());
			return result.ToArray();
		}
	}
}
