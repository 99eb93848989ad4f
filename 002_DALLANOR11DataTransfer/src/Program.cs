/*
 * Turns command-line switches into SQL Server connection settings, converts them into a transfer
 * destination and hands that, with the DALLANOR database path, to DataTransfer.Transfer, printing
 * its report. Main returns 0 on success and 1 only for a missing source file.
 */
using System;
using System.IO;
using AIDataTransferUtility;
using DALLANOR11DataTransfer.Extensions;

namespace DALLANOR11DataTransfer
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            var arguments = new CommandArgumentParser(args);
            var destination = new ServerProperties
            {
                ServerName = arguments.SQLInstance,
                Database = arguments.SQLDatabase,
                UserID = arguments.SQLUserName,
                Password = arguments.SQLPassword,
                IntegratedSecurity = arguments.SQLIntegratedSecurity
            }.ToSQLServerDestination();

            // Only the transfer sits in the try, so any exception from parsing or
            // ToSQLServerDestination escapes Main uncaught.
            try
            {
                Console.WriteLine(DataTransfer.Transfer(arguments.DallanorDBPath, destination));
                return 0;
            }
            catch (FileNotFoundException ex)
            {
                Console.Error.WriteLine(ex.Message);
                return 1;
            }
        }
    }
}
