// Stand-in for Microsoft SQL Server: MariaDB result sets → TDS COLMETADATA/ROW with SQL Server's types.
using MySqlConnector;

namespace SqlServerStandIn;

public static class Results
{
    /// <summary>Writes one result set; returns its row count.</summary>
    public static long Write(TokenWriter w, MySqlDataReader rd)
    {
        var schema = rd.GetColumnSchema();
        var rows = new List<object[]>();
        while (rd.Read())
        {
            var v = new object[rd.FieldCount];
            for (int i = 0; i < v.Length; i++)
            {
                try { v[i] = rd.IsDBNull(i) ? null : rd.GetValue(i); }
                catch (MySqlConversionException) { v[i] = null; } // zero dates
            }
            rows.Add(v);
        }
        var cols = new List<Col>();
        for (int i = 0; i < schema.Count; i++)
        {
            var c = schema[i]; var t = c.DataType ?? typeof(string);
            var col = new Col { Name = c.ColumnName };
            if (string.IsNullOrEmpty(c.BaseColumnName) && (col.Name.IndexOfAny("()*+-/' ".ToCharArray()) >= 0 || decimal.TryParse(col.Name, out _)))
                col.Name = ""; // an expression without alias has no name in SQL Server
            if (t == typeof(bool)) { col.Type = 0x68; col.Len = 1; }
            else if (t == typeof(byte)) { col.Type = 0x26; col.Len = 1; }
            else if (t == typeof(sbyte) || t == typeof(short)) { col.Type = 0x26; col.Len = 2; }
            else if (t == typeof(ushort) || t == typeof(int)) { col.Type = 0x26; col.Len = 4; }
            else if (t == typeof(uint) || t == typeof(long) || t == typeof(ulong))
            {   // COUNT(*) and other computed integers are int in SQL Server
                bool computed = string.IsNullOrEmpty(c.BaseTableName) || string.IsNullOrEmpty(c.BaseColumnName);
                // The type depends on the rows: one computed value outside int range makes the
                // whole column bigint, whereas SQL Server fixes a column's type before any row is
                // read.
                col.Type = 0x26; col.Len = computed && rows.All(r => r[i] == null || Convert.ToDecimal(r[i]) is >= int.MinValue and <= int.MaxValue) ? 4 : 8;
            }
            else if (t == typeof(decimal))
            {
                int scale = Math.Min(c.NumericScale ?? 0, 18), prec = Math.Min(Math.Max(c.NumericPrecision ?? 18, scale + 1), 38);
                if ((c.NumericPrecision ?? 0) > 38) prec = 38;
                col.Type = 0x6A; col.Prec = (byte)prec; col.Scale = (byte)scale;
            }
            else if (t == typeof(double)) { col.Type = 0x6D; col.Len = 8; }
            else if (t == typeof(float)) { col.Type = 0x6D; col.Len = 4; }
            else if (t == typeof(DateTime)) { col.Type = 0x6F; col.Len = 8; }
            else if (t == typeof(byte[])) { col.Type = 0xA5; col.Len = (c.ColumnSize ?? int.MaxValue) <= 8000 && rows.All(r => r[i] == null || ((byte[])r[i]).Length <= 8000) ? 8000 : 0xFFFF; }
            else
            {
                col.Type = 0xE7;
                col.Len = (c.ColumnSize ?? int.MaxValue) <= 4000 && rows.All(r => r[i] == null || Str(r[i]).Length <= 4000) ? 8000 : 0xFFFF;
                for (int k = 0; k < rows.Count; k++) if (rows[k][i] != null) rows[k][i] = Str(rows[k][i]);
            }
            if (col.Type == 0x6F)
                foreach (var r in rows) if (r[i] is DateTime d && d.Year < 1753) r[i] = null;
            cols.Add(col);
        }
        w.ColMetadata(cols);
        foreach (var r in rows) w.Row(cols, r);
        return rows.Count;
    }

    /// <summary>
    /// Time and GUID values go out as hh:mm:ss and upper-case strings, not as SQL Server's time and
    /// uniqueidentifier types.
    /// </summary>
    static string Str(object v) => v switch
    {
        string s => s,
        TimeSpan ts => ts.ToString(@"hh\:mm\:ss"),
        Guid g => g.ToString().ToUpperInvariant(),
        _ => Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture),
    };
}
