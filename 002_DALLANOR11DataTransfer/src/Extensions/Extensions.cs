/*
 * Copies the five connection settings of a ServerProperties one for one into a new
 * SQLServerDestination, as an extension method callable directly on the properties object.
 */
using AIDataTransferUtility;

namespace DALLANOR11DataTransfer.Extensions
{
    public static class Extensions
    {
        public static SQLServerDestination ToSQLServerDestination(this ServerProperties properties)
        {
            return new SQLServerDestination
            {
                Database = properties.Database,
                IntegratedSecurity = properties.IntegratedSecurity,
                Password = properties.Password,
                ServerName = properties.ServerName,
                UserID = properties.UserID
            };
        }
    }
}
