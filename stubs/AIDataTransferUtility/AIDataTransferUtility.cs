// Stand-in for AIDataTransferUtility, the DMS maker's own transfer library, which no package
// registry serves. It holds only what DALLANOR11DataTransfer calls. Reading a DALLANOR database and
// writing to SQL Server can't be had here, so Transfer checks the source file and reports what it
// was handed instead of moving data.
using System.IO;

namespace AIDataTransferUtility
{
    public class ServerProperties
    {
        public string ServerName { get; set; }
        public string Database { get; set; }
        public string UserID { get; set; }
        public string Password { get; set; }
        public bool IntegratedSecurity { get; set; }
    }

    public class SQLServerDestination
    {
        public string ServerName { get; set; }
        public string Database { get; set; }
        public string UserID { get; set; }
        public string Password { get; set; }
        public bool IntegratedSecurity { get; set; }
    }

    public static class DataTransfer
    {
        /// <summary>
        /// Refuses a source file that does not exist; otherwise reports the source and the
        /// destination, never the password.
        /// </summary>
        public static string Transfer(string sourceFile, SQLServerDestination destination)
        {
            if (!File.Exists(sourceFile))
                throw new FileNotFoundException("DALLANOR database file not found: " + sourceFile, sourceFile);

            var source = new FileInfo(sourceFile);
            return string.Format("Source: {0} ({1} bytes)\nDestination: server {2}, database {3}, {4}",
                source.Name, source.Length, destination.ServerName, destination.Database,
                destination.IntegratedSecurity ? "integrated security" : "user " + destination.UserID);
        }
    }
}
