/*
 * Runs Program.Main in-process with captured console output to check the exit code, what the
 * report contains and how CommandArgumentParser reads its switches.
 */
using System;
using System.IO;
using DALLANOR11DataTransfer;
using Xunit;

public class DataTransferTests
{
    /// <summary>
    /// Swaps both console streams for in-memory writers and restores them in finally, even if Main
    /// throws. The output holds stdout followed by stderr.
    /// </summary>
    static int Run(out string output, params string[] args)
    {
        var stdout = new StringWriter();
        var stderr = new StringWriter();
        var (oldOut, oldErr) = (Console.Out, Console.Error);
        Console.SetOut(stdout);
        Console.SetError(stderr);
        try { return Program.Main(args); }
        finally
        {
            Console.SetOut(oldOut);
            Console.SetError(oldErr);
            output = stdout.ToString() + stderr.ToString();
        }
    }

    [Fact]
    public void Main_HandsTheSourceAndTheParsedDestinationToTheTransfer()
    {
        var file = Path.GetTempFileName();
        File.WriteAllText(file, "DALLANOR");
        try
        {
            Assert.Equal(0, Run(out var output, "/dbfilepath:" + file, "/sqlinstance:db01", "/sqldbname:Sales",
                "/sqluser:sa", "/sqlpassword:secret", "/sqlintsec:0"));
            // "DALLANOR" written as text is eight single-byte characters, hence 8 bytes.
            Assert.Contains(Path.GetFileName(file) + " (8 bytes)", output);
            Assert.Contains("server db01, database Sales, user sa", output);
            // The password is supplied but must not appear in the report.
            Assert.DoesNotContain("secret", output);
        }
        finally { File.Delete(file); }
    }

    [Fact]
    public void Main_RefusesAMissingSourceFile()
    {
        Assert.NotEqual(0, Run(out var output, "/dbfilepath:/no/such/file.db", "/sqlinstance:db01"));
        Assert.Contains("/no/such/file.db", output);
    }

    [Fact]
    public void Parser_MatchesByPrefixKeepsTheFirstAndTrims()
    {
        // The upper-case switch comes first yet the value must be "Sales", so matching is
        // case-sensitive. The later "Other" is ignored, padding is trimmed and an absent switch
        // reads as an empty string.
        var parser = new CommandArgumentParser(new[] { "/SQLDBNAME:Upper", "/sqldbname: Sales ", "/sqldbname:Other", @"/sqlinstance:srv\SQL" });
        Assert.Equal("Sales", parser.SQLDatabase);
        Assert.Equal(@"srv\SQL", parser.SQLInstance);
        Assert.Equal(string.Empty, parser.SQLUserName);
    }

    [Theory]
    [InlineData(null, true)]
    [InlineData("/sqlintsec:1", true)]
    [InlineData("/sqlintsec:0", false)]
    public void Parser_IntegratedSecurityOnlyWhenOneOrMissing(string argument, bool expected)
    {
        // A null case passes no arguments, covering the missing-switch default.
        var parser = new CommandArgumentParser(argument == null ? new string[0] : new[] { argument });
        Assert.Equal(expected, parser.SQLIntegratedSecurity);
    }
}
