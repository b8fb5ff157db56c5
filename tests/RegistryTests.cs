/*
 * Checks parts that read, write and delete registry keys by inspecting the files Mono keeps for
 * HKEY_CURRENT_USER under the sandbox's HOME. KeyDir maps a key to its folder, and MakeKey writes
 * a values.xml holding one string value named Author, so a key can exist before a part runs.
 */
namespace Parts.Tests;

/// <summary>Parts that use the registry: Mono keeps HKEY_CURRENT_USER under the sandbox's HOME.</summary>
public class RegistryTests
{
    /// <summary>
    /// Folder names are lower case: the part reads Software\ZenleNor, found in zenlenor.
    /// </summary>
    private static string KeyDir(Sandbox box, string key) => box.PathOf(".mono/registry/CurrentUser/software/" + key);

    private static void MakeKey(Sandbox box, string key, string author) =>
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(KeyDir(box, key)).FullName, "values.xml"),
            $"<values>\n<value name=\"Author\"\ntype=\"string\">{author}</value>\n</values>\n");

    [Fact]
    public void ReadsAuthor()
    {
        using var box = new Sandbox();
        // With no key yet, Author falls back to the unknown text.
        Assert.Contains(@"Software\ZenleNor : Author=不明", box.Run("029_ReadRegist"));
        MakeKey(box, "zenlenor", "Pochi");
        Sandbox.InOrder(box.Run("029_ReadRegist"), @"Software\ZenleNor : Author=Pochi",
            @"Software\Microsoft\Internet Explorer\Version Vector : IEは存在しません");
    }

    [Fact]
    public void WritesAuthor()
    {
        using var box = new Sandbox();
        box.Run("055_WriteRegist");
        var values = File.ReadAllText(Path.Combine(KeyDir(box, "tipsc#"), "values.xml"));
        Assert.Contains("name=\"Author\"", values);
        Assert.Contains(">A.Sample<", values);
    }

    [Fact]
    public void DeletesDNetTips()
    {
        using var box = new Sandbox();
        MakeKey(box, "dnettips", "Pochi");
        MakeKey(box, "kept", "Pochi");
        // Only dnettips may vanish; kept shows the delete stays within that key, and the second
        // run has nothing left to delete.
        Assert.Equal("DNetTipsは削除されました。\n", box.Run("060_DeleteRegist"));
        Assert.False(Directory.Exists(KeyDir(box, "dnettips")));
        Assert.True(Directory.Exists(KeyDir(box, "kept")));
        Assert.StartsWith("DNetTipsは削除できません（存在しない可能性があります）。", box.Run("060_DeleteRegist"));
    }
}
