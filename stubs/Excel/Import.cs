// Stand-in for the outside "Excel" spreadsheet reader, which can't be had: CSVImport.BuildDropShop
// calls Excel.Import.Query(file) and builds the DropShop from the DataTable it returns. The
// reading is handed on to ExcelDataReader (.xls, and .xlsx too).
//
// As a spreadsheet query does, the first row of the first sheet gives the column names (a blank
// name becomes F1, F2, ... by its position) and every later row is a data row. Cells keep the type
// the sheet gives them: text as String, numbers as Double, TRUE/FALSE as Boolean, dates as
// DateTime; an empty cell is DBNull. Rows with no value at all are left out.
using System;
using System.Data;
using System.IO;
using ExcelDataReader;

namespace Excel
{
    public static class Import
    {
        public static DataTable Query(string file)
        {
            DataTable table = new DataTable();
            using (Stream stream = File.OpenRead(file))
            using (IExcelDataReader reader = ExcelReaderFactory.CreateReader(stream))
            {
                if (!reader.Read())
                    return table;
                int width = reader.FieldCount;
                for (int i = 0; i < width; i++)
                {
                    object head = reader.GetValue(i);
                    string name = head == null ? "" : Convert.ToString(head).Trim();
                    if (name.Length == 0 || table.Columns.Contains(name))
                        name = "F" + (i + 1);
                    table.Columns.Add(name, typeof(object));
                }
                while (reader.Read())
                {
                    object[] values = new object[width];
                    bool any = false;
                    for (int i = 0; i < width; i++)
                    {
                        object value = i < reader.FieldCount ? reader.GetValue(i) : null;
                        if (value is string && ((string)value).Length == 0)
                            value = null;
                        values[i] = value ?? DBNull.Value;
                        any |= value != null;
                    }
                    if (any)
                        table.Rows.Add(values);
                }
            }
            return table;
        }
    }
}
