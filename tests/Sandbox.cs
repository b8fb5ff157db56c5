using System.Diagnostics;
using System.Text;

namespace Parts.Tests;

/// <summary>
/// A fresh temporary folder, also the HOME of each part run in it (so Mono's registry and
/// special folders stay inside), where a part's real exe runs under mono as the README starts it.
/// </summary>
public sealed class Sandbox : IDisposable
{
    public static readonly string Root = FindRoot();

    public string Dir { get; } = Directory.CreateTempSubdirectory("part-").FullName;

    public string Err { get; private set; } = "";

    public string PathOf(string name) => Path.Combine(Dir, name);

    public static string Exe(string part) =>
        Directory.GetFiles(Path.Combine(Root, part, "src", "bin", "Debug"), "*.exe").Single();

    /// <summary>Runs the part with the given stdin; a part still running after the time-out is killed.</summary>
    public string Run(string part, string stdin = "", string? workDir = null, int seconds = 60)
    {
        var start = new ProcessStartInfo("mono", Exe(part))
        {
            WorkingDirectory = workDir ?? Dir,
            RedirectStandardInput = true,
            RedirectStandardOutput = true,
            RedirectStandardError = true,
            StandardInputEncoding = new UTF8Encoding(false),
            StandardOutputEncoding = Encoding.UTF8,
            StandardErrorEncoding = Encoding.UTF8,
        };
        start.Environment["LANG"] = "C.UTF-8";
        start.Environment["MONO_IOMAP"] = "all";
        start.Environment["HOME"] = Dir;
        using var process = Process.Start(start)!;
        var output = process.StandardOutput.ReadToEndAsync();
        var error = process.StandardError.ReadToEndAsync();
        process.StandardInput.Write(stdin);
        process.StandardInput.Close();
        if (!process.WaitForExit(seconds * 1000))
            process.Kill(true);
        process.WaitForExit();
        Err = error.Result;
        return output.Result;
    }

    /// <summary>Asserts that the fragments stand in the text in the given order.</summary>
    public static void InOrder(string text, params string[] fragments)
    {
        var at = 0;
        foreach (var fragment in fragments)
        {
            var found = text.IndexOf(fragment, at, StringComparison.Ordinal);
            Assert.True(found >= 0, $"'{fragment}' not found in order in:\n{text}");
            at = found + fragment.Length;
        }
    }

    public void Dispose() => Directory.Delete(Dir, true);

    private static string FindRoot()
    {
        var dir = AppContext.BaseDirectory;
        while (!File.Exists(Path.Combine(dir, "Directory.Build.props")))
            dir = Path.GetDirectoryName(dir.TrimEnd('/'))!;
        return dir;
    }
}
