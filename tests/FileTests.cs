/*
 * Runs each file-handling part in a fresh Sandbox and checks both what it prints and what it
 * leaves on disk. NewBox seeds the box with a.txt and folder d, and Run uses the box as the
 * working directory, so relative names typed on stdin resolve there. Most tests also feed a
 * missing name and expect the part's not-found message. Two tests reach outside the box:
 * /work/sample.dat, and a bin/Debug working folder for the XML part.
 */
using System.IO.Compression;

namespace Parts.Tests;

/// <summary>Parts that work on files and folders: each sandbox holds a.txt (three lines, one empty, 13 bytes) and folder d.</summary>
public class FileTests
{
    /// <summary>
    /// Thirteen bytes: five for hello, a newline, the empty line's newline, five for world and a
    /// final newline; the size, copy and compression checks compare against it.
    /// </summary>
    private const string Text = "hello\n\nworld\n";

    private static Sandbox NewBox()
    {
        var box = new Sandbox();
        // WriteAllText writes no byte-order mark here, so the file stays at exactly 13 bytes.
        File.WriteAllText(box.PathOf("a.txt"), Text);
        Directory.CreateDirectory(box.PathOf("d"));
        return box;
    }

    /// <summary>
    /// Names are padded on stdin; for 013 the expected text keeps the spaces around the name, while
    /// for 034 it has none. 048 first asks for drive C:, which does not exist here, then '/', and
    /// only checks that totals in KB follow.
    /// </summary>
    [Theory]
    [InlineData("013_IsFileExists", " a.txt \n", " a.txt は存在します。")]
    [InlineData("013_IsFileExists", "nofile\n", "nofileは存在しません。")]
    [InlineData("034_DirExists", " d \n", "dは存在します。")]
    [InlineData("034_DirExists", "nodir\n", "nodirは存在しません。")]
    [InlineData("036_ChangeDir", "nodir\n", "nodirは存在しません。")]
    [InlineData("038_FileSize", " a.txt\n", "a.txtのサイズは13バイト")]
    [InlineData("038_FileSize", "nofile\n", "nofileは存在しません。")]
    [InlineData("042_Dirls", "nodir\n", "nodirは存在しません。")]
    [InlineData("048_DriveCapa", "C:\n/\n", "ドライブC:は利用できません。", "全容量", "(KB)\n空き容量", "(KB)")]
    public void AnswersAboutWhatIsOnDisk(string part, string stdin, params string[] expected)
    {
        using var box = NewBox();
        Sandbox.InOrder(box.Run(part, stdin), expected);
    }

    [Fact]
    public void ChangesAndListsFolders()
    {
        using var box = NewBox();
        File.WriteAllText(box.PathOf("d/inner.txt"), Text);
        // Drive C: is unavailable, so the part reports it cannot change and the current directory
        // it prints is still the sandbox; the run is capped at 20 seconds.
        Sandbox.InOrder(box.Run("005_ChangeDrive", "C:\n\n", seconds: 20), "ドライブC:に変更できません。", $"カレントディレクトリ\n{box.Dir}\n");
        // The padded ' d ' must resolve to the subfolder d, shown as the new current directory.
        Sandbox.InOrder(box.Run("036_ChangeDir", " d \n"), $"カレントディレクトリ\n{box.Dir}/d\n");
        // Lists the box by absolute path: full paths of its own files must appear, but not
        // d/inner.txt one level down.
        var listed = box.Run("042_Dirls", box.Dir + "\n");
        Assert.Contains(box.PathOf("a.txt"), listed);
        Assert.DoesNotContain("inner.txt", listed);
    }

    /// <summary>
    /// Each copy part reads a source name, then a destination name; the 3 lines and 13 bytes come
    /// from Text, and the second run gets only a missing source.
    /// </summary>
    [Theory]
    [InlineData("040_CoptTextFile", "3行コピーしました。")]
    [InlineData("045_FCopy", "コピーしてb.txtを作りました。")]
    [InlineData("056_CopyBytes", "13バイトコピーしました。")]
    public void CopiesAFile(string part, string message)
    {
        using var box = NewBox();
        Assert.Contains(message, box.Run(part, "a.txt\nb.txt\n"));
        // b.txt must equal Text, including the empty line and the final newline.
        Assert.Equal(Text, File.ReadAllText(box.PathOf("b.txt")));
        Assert.Contains("nofileは存在しません。", box.Run(part, "nofile\n"));
    }

    /// <summary>
    /// An empty message makes the Contains check pass for any output, so for 052 only the file
    /// state is tested.
    /// </summary>
    [Theory]
    [InlineData("052_RenameFile", "")]
    [InlineData("054_FMove", "a.txtをb.txtにしました。")]
    public void MovesAFile(string part, string message)
    {
        using var box = NewBox();
        Assert.Contains(message, box.Run(part, "a.txt\nb.txt\n"));
        Assert.False(File.Exists(box.PathOf("a.txt")));
        Assert.Equal(Text, File.ReadAllText(box.PathOf("b.txt")));
        // After the move a.txt is gone, so a second run naming it must report it missing.
        Assert.Contains("a.txtは存在しません。", box.Run(part, "a.txt\n"));
    }

    [Theory]
    [InlineData("059_Deflate", false, "元のサイズ: 13, 圧縮後のサイズ: ", "展開後のサイズ13（バイト）")]
    [InlineData("062_GZipUnzip", true, "Original size: 13, Compressed size: ", "zipStream Closed")]
    public void PacksAndUnpacksAFile(string part, bool gzip, params string[] expected)
    {
        using var box = NewBox();
        // Stdin gives the source, the compressed file and the restored file, in that order.
        Sandbox.InOrder(box.Run(part, "a.txt\npacked\nunpacked.txt\n"), expected);
        Assert.Equal(Text, File.ReadAllText(box.PathOf("unpacked.txt")));
        // gzip picks which stream decodes packed here, so the compressed file is checked apart
        // from the part's own unpacking.
        using (var packed = File.OpenRead(box.PathOf("packed")))
        using (Stream data = gzip ? new GZipStream(packed, CompressionMode.Decompress) : new DeflateStream(packed, CompressionMode.Decompress))
            Assert.Equal(Text, new StreamReader(data).ReadToEnd());
        Assert.Contains("nofileは存在しません。", box.Run(part, "nofile\n"));
    }

    /// <summary>
    /// The path is fixed and outside the box, so the file is deleted first to start missing and
    /// again in finally so later runs start the same way.
    /// </summary>
    [Fact]
    public void WritesAndReadsWorkSampleDat()
    {
        const string file = "/work/sample.dat";
        using var box = new Sandbox();
        File.Delete(file);
        try
        {
            Assert.Contains($"ファイル{file}がありません。", box.Run("016_IOExcpt"));
            Assert.Contains("98765と123.456を書き込みました", box.Run("021_WriteValue"));
            // 12 bytes match a 4-byte int plus an 8-byte double.
            Assert.Equal(12, new FileInfo(file).Length);
            Assert.Contains("98765と123.456を読み込みました。", box.Run("037_ReadValue"));
            // Once the file exists, 016 reads back the first value instead of reporting it
            // missing.
            Assert.Contains("98765を読み込みました。", box.Run("016_IOExcpt"));
        }
        finally
        {
            File.Delete(file);
        }
    }

    /// <summary>
    /// The part runs in bin/Debug inside the box, yet reads sample.xml from and writes dest.xml to
    /// the box itself, two levels up.
    /// </summary>
    [Fact]
    public void RewritesSampleXmlIntoDestXml()
    {
        using var box = new Sandbox();
        var workDir = Directory.CreateDirectory(box.PathOf("bin/Debug")).FullName;
        // Before sample.xml is copied in, the part must report it not found.
        Assert.Contains("ファイルが見つかりません。", box.Run("065_RWXML", workDir: workDir));
        File.Copy(Path.Combine(Sandbox.Root, "065_RWXML", "src", "sample.xml"), box.PathOf("sample.xml"));
        Sandbox.InOrder(box.Run("065_RWXML", workDir: workDir), "rootを読み込みました。", "Name=鈴木 一郎", "Tel=0120-0000", "XMLドキュメントを書き込みました");
        var dest = File.ReadAllText(box.PathOf("dest.xml"));
        // dest.xml must hold the new Name and Tel values, not the ones just read.
        Assert.Contains("<Name>山田 太郎</Name>", dest);
        Assert.Contains("<Tel>1234-5678</Tel>", dest);
    }
}
