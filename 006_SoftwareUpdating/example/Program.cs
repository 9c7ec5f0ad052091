// Example: UpdateCheck.exe <update XML path or URL> <current version number>
using System;
using SoftwareUpdating;

class Program
{
    static void Main(string[] args)
    {
        // int.Parse throws on a non-numeric version, and too few arguments throw before anything
        // is printed.
        var checker = new UpdateChecker(args[0], int.Parse(args[1]));
        Console.WriteLine("UpdateRequired: " + checker.UpdateRequired);
        Console.WriteLine("UpdateVersionNumber: " + checker.UpdateVersionNumber);
        Console.WriteLine("UpdateVersionName: " + checker.UpdateVersionName);
        foreach (string change in checker.Changes) Console.WriteLine("Change: " + change);
        // Printed last: a file without a Download tag makes this read throw only after the other
        // lines are out.
        Console.WriteLine("DownloadLink: " + checker.DownloadLink);
    }
}
