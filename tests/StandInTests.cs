using System.Diagnostics;
using System.Net.Sockets;

namespace Parts.Tests;

/// <summary>Parts that reach outside the program: Windows DLLs through the stand-ins in stubs/, and an SMTP server.</summary>
public class StandInTests
{
    [Fact]
    public void ApiCallBeepsFiveTimes()
    {
        using var box = new Sandbox();
        box.Run("003_APICall");
        Sandbox.InOrder(box.Err, "MessageBeep(0x00000000)", "MessageBeep(0x00000010)", "MessageBeep(0x00000020)",
            "MessageBeep(0x00000030)", "MessageBeep(0x00000040)");
    }

    [Fact]
    public void MidiPlaysThreeNotes()
    {
        using var box = new Sandbox();
        box.Run("063_MidiPlay");
        Sandbox.InOrder(box.Err, "0x603C90", "0x003C80", "0x604090", "0x004080", "0x604390", "0x004380");
    }

    [Theory]
    [InlineData("/", "固定ディスク")]
    [InlineData("/dev/shm", "RAMディスク")]
    [InlineData("/nonexistent", "ルートディレクトリなし")]
    public void DriveTypeNamesTheKindOfMount(string root, string kind)
    {
        using var box = new Sandbox();
        // The root typed on stdin picks the kind named; a path with no mount gives the no-root
        // message.
        Assert.Equal("ドライブ名を入力してください>" + kind, box.Run("061_DriveType", root + "\n"));
    }

    [Fact]
    public void MailIsSentToTheServerOnThisMachine()
    {
        using var box = new Sandbox();
        Assert.Contains("送信できません。", box.Run("030_MailSend"));
        var start = new ProcessStartInfo("python3", "-u -m smtpd -n -c DebuggingServer 127.0.0.1:25") { RedirectStandardOutput = true };
        using var server = Process.Start(start)!;
        try
        {
            // Polls up to 100 times at 100 ms, about ten seconds, before sending.
            for (var tries = 0; !Listening() && tries < 100; tries++)
                Thread.Sleep(100);
            Assert.Contains("送信しました。", box.Run("030_MailSend"));
        }
        finally
        {
            server.Kill();
        }
        // Output is read after Kill, so it holds everything the server printed for the message.
        Sandbox.InOrder(server.StandardOutput.ReadToEnd(), "Subject: Test message", "Hello, Dogs.");
    }

    /// <summary>
    /// Any refused connection raises SocketException, which means the server is not listening yet.
    /// </summary>
    private static bool Listening()
    {
        try
        {
            using var client = new TcpClient("127.0.0.1", 25);
            return true;
        }
        catch (SocketException)
        {
            return false;
        }
    }
}
