/*
 * Reads named settings from command-line arguments of the form "/name:value", searching the
 * arguments again on every property read. Each property passes its prefix to getArgumentValue,
 * which returns the trimmed text after the first matching argument. A missing switch, or a failed
 * lookup, gives an empty string rather than null.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace DALLANOR11DataTransfer
{
    public class CommandArgumentParser
    {
        private List<string> ArgumentsPassed;

        private const string DALLANOR_DB_PATH = "/dbfilepath:";
        private const string SQL_INSTANCE = "/sqlinstance:";
        private const string SQL_DBNAME = "/sqldbname:";
        private const string SQL_USER = "/sqluser:";
        private const string SQL_PASS = "/sqlpassword:";
        private const string SQL_INT_SECURITY = "/sqlintsec:";


        private const string SQL_INT_SECURITY_TRUE = "1";

        public string SQLDatabase
        {
            get
            {
                return getArgumentValue(SQL_DBNAME);
            }
        }

        public string DallanorDBPath
        {
            get
            {
                return getArgumentValue(DALLANOR_DB_PATH);
            }
        }

        public string SQLInstance
        {
            get
            {
                return getArgumentValue(SQL_INSTANCE);
            }
        }

        public string SQLUserName
        {
            get
            {
                return getArgumentValue(SQL_USER);
            }
        }

        public string SQLPassword
        {
            get
            {
                return getArgumentValue(SQL_PASS);
            }
        }

        public bool SQLIntegratedSecurity
        {
            get
            {
                // On when the value is "1" or the switch is absent or empty; any other value, such
                // as "/sqlintsec:0", turns it off.
                return getArgumentValue(SQL_INT_SECURITY).Equals(SQL_INT_SECURITY_TRUE) || getArgumentValue(SQL_INT_SECURITY).Equals(string.Empty);
            }
        }

        public CommandArgumentParser(string[] args)
        {
            ArgumentsPassed = args.ToList();
        }

        private string getArgumentValue(string parameter)
        {
            try
            {
                // The prefix test is case-sensitive, and only the first match counts, so a
                // repeated switch keeps its earliest value.
                var argument = ArgumentsPassed.FirstOrDefault(_ => _.StartsWith(parameter));
                if (string.IsNullOrEmpty(argument))
                    return string.Empty;

                // For example, "/sqldbname: Sales " yields "Sales".
                return argument.Substring(parameter.Length).Trim();
            }
            catch (Exception)
            {
                // A null entry in the arguments makes StartsWith throw, which ends here as an
                // empty value.
                return string.Empty;
            }
        }
    }
}
