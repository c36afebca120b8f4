// Stand-in for JRO.JetEngine (Jet Replication Objects; the Jet engine is not here): CompactDatabase
// copies the Access file named by the source connection string to the one named by the destination.
using System;
using System.IO;
using System.Text.RegularExpressions;

namespace JRO
{
    public class JetEngine
    {
        public void CompactDatabase(string SourceConnection, string Destconnection)
        {
            string source = DataSource(SourceConnection), destination = DataSource(Destconnection);
            if (File.Exists(destination)) throw new IOException("Database '" + destination + "' already exists.");
            File.Copy(source, destination);
        }

        private static string DataSource(string connection)
        {
            Match m = Regex.Match(connection, @"data source\s*=\s*([^;]+)", RegexOptions.IgnoreCase);
            if (!m.Success) throw new ArgumentException("The connection string names no Data Source.");
            return m.Groups[1].Value.Trim().Replace('\\', Path.DirectorySeparatorChar);
        }
    }
}
