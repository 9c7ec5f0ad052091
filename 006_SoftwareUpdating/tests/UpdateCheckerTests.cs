/*
 * Feeds UpdateChecker small update files and checks what it reads from them. Check wraps each body
 * in an Update root, writes it to a temporary file and deletes that file before any property is
 * read, so the checker must keep what it loaded.
 */
using System;
using System.IO;
using SoftwareUpdating;
using Xunit;

public class UpdateCheckerTests
{
    private static UpdateChecker Check(string body, int currentVersion)
    {
        string path = Path.GetTempFileName();
        File.WriteAllText(path, "<Update>" + body + "</Update>");
        try { return new UpdateChecker(path, currentVersion); }
        finally { File.Delete(path); }
    }

    private const string Full = "<Version>7</Version><VersionName>1.7</VersionName><Changes><Change>Faster</Change><Change>Fixed</Change></Changes><Download>http://127.0.0.1/u.exe</Download>";

    [Fact]
    public void ReadsANewerVersion()
    {
        var checker = Check(Full, 6);
        Assert.True(checker.UpdateRequired);
        Assert.Equal(7, checker.UpdateVersionNumber);
        Assert.Equal("1.7", checker.UpdateVersionName);
        Assert.Equal(new[] { "Faster", "Fixed" }, checker.Changes);
        Assert.Equal("http://127.0.0.1/u.exe", checker.DownloadLink);
    }

    [Fact]
    public void TheSameVersionNeedsNoUpdate()
    {
        // Equal numbers give no update, while 7 against 6 does.
        Assert.False(Check(Full, 7).UpdateRequired);
    }

    [Fact]
    public void MissingChangesGiveAnEmptyListAndAMissingTagThrows()
    {
        // Only Version is given: Changes comes back empty rather than null, but reading
        // DownloadLink fails.
        var checker = Check("<Version>7</Version>", 6);
        Assert.Empty(checker.Changes);
        Assert.Throws<NullReferenceException>(() => checker.DownloadLink);
    }
}
