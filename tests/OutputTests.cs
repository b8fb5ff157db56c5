/*
 * Runs parts whose result is their console output, each in a fresh Sandbox, and checks with
 * InOrder that fragments appear in the given order. PrintsItsResults also requires empty stderr,
 * while QuitsQuietlyAtEndOfInput gives little or no stdin and checks only that nothing reaches
 * stderr. The remaining facts handle output that changes between runs or machines: today's date,
 * random numbers, the interleaving of two threads and the folders of the run.
 */
namespace Parts.Tests;

/// <summary>Parts whose job is what they print, for the typed answers given.</summary>
public class OutputTests
{
    /// <summary>
    /// Each row is part, stdin, then expected fragments in order; bad answers such as 'abc', 0 or
    /// 99999999999, too large for an int, must each draw the retry message before a valid answer is
    /// accepted, and 002 expects Unix because parts run under mono here.
    /// </summary>
    [Theory]
    [InlineData("001_Equals", "", "123と123は同じ", "Hello Dogs!とHello Dogs!は同じ", "Hello Dogs!とHello Dogs!は同じ",
        "名前=ポチ電話番号531-0110と名前=ポチ電話番号531-0119は同じ")]
    [InlineData("002_OSVersion", "", "プラットフォーム=Unix", "バージョン=Unix ")]
    [InlineData("004_Int32Parse", "", "i1=123", "i2=42")]
    [InlineData("006_DblSample", "", "d1=123.45", "d2=98.765")]
    [InlineData("007_Chars", "", "3番目の文字：ア")]
    [InlineData("008_WriteSmpl", "", "Hello, .NET Framework\n", "こんにちは\n", "123.45\n", "なんとかかんとか")]
    [InlineData("010_DTParse", "abc\n2024/3/5 10:20:30\n", "日付と時刻の書式が不正です。", "03/05/2024 10:20:30")]
    [InlineData("012_SortData", "", "ソート後\nAkira\nKenta\nPeppy\nPochi\nWanko\n")]
    [InlineData("015_GetSysPath", "", "システムフォルダ:")]
    [InlineData("017_StrLength", "", "ABCあいうの長さ:6", "XYZの長さ:11")]
    [InlineData("018_ReplaceStr", "", "置換後の文字列：Hello, Dogs\n", "置換後の文字列：Hello, Dogs, World, World!")]
    [InlineData("019_ChrArray", "Aあ\n", "A:0x0041", "あ:0x3042")]
    [InlineData("023_UniChars", "", "X\n1\n日\n")]
    [InlineData("026_Splits", "", "Pochi\nKenta\nWanko\nPerra\nBruto\n")]
    [InlineData("027_LeapYear", "abc\n0\n2024\n", "正しい年の値ではありません。", "正しい年の値ではありません。", "2024年は閏年です。")]
    [InlineData("027_LeapYear", "1900\n", "1900年は閏年ではありません。")]
    [InlineData("028_DTSmpl", "", "dt1 日付=Wednesday, 08 September 2010 時刻=07:06:05")]
    [InlineData("031_ConsoleApplication1", "", "12.345\n10,20\nHello .NET Framework\n")]
    [InlineData("032_Bool", "", "b=True", "b=False", "b1=True")]
    [InlineData("033_ToLowUpper", "", "βの小文字＝β,大文字＝Β")]
    [InlineData("035_CustumToString", "", "Poin.ToString()={X=10,Y=20}", "Circle.ToString()=Circleオブジェクト：半径＝3")]
    [InlineData("039_Clones", "", "d2.name=Pochi", "d1.name=Pochi d1.age=3\nd2.name=Kenta d2.age=3")]
    [InlineData("043_Hash", "", "v1(123):123", "f1(123.45):0x42F6E666")]
    [InlineData("044_SubStr", "", "取り出した文字列：Dog\n")]
    [InlineData("046_ToString", "", "面積=78.5398163397448\n",
        "文字列表現=Circleオブジェクト：半径＝5\n文字列表現=Circleオブジェクト：半径＝5")]
    [InlineData("047_ReadSmpl", "Taro\nA\nabc\n42\n", "正しい整数ではありません", "x=65 v=42")]
    [InlineData("047_ReadSmpl", "Taro\nA\n99999999999\n42\n", "正しい整数ではありません\n整数を入力してください>正しい整数ではありません", "x=65 v=42")]
    [InlineData("049_Objects", "", "文字列表現=System.Object", "文字列表現=Objects.Circle")]
    [InlineData("051_DTAdd", "", "20 October 200503:31:42", "30 October 200504:31:42")]
    [InlineData("058_DblVSSngl", "", "sizeof(Double)=8", "sizeof(Single)=4", "Doubleでかかった時間", "Singleでかかった時間")]
    [InlineData("067_Trims", "  ab  \n ;,ab; \n", "前後の空白を除去[ab]", "前の空白を除去[ab  ]", "後の空白を除去[  ab]",
        "前後の空白を除去[ab]", "前の空白と;および,を除去[ab; ]", "後の空白と;および,を除去[ ;,ab]")]
    public void PrintsItsResults(string part, string stdin, params string[] expected)
    {
        using var box = new Sandbox();
        Sandbox.InOrder(box.Run(part, stdin), expected);
        // A part that prints the right text but also writes an error or exception trace to stderr
        // fails here.
        Assert.Equal("", box.Err);
    }

    /// <summary>
    /// Stdin ends early, so each part meets end of input while still prompting; 047 gets answers to
    /// its first two prompts only, and a part still waiting is killed after 20 seconds.
    /// </summary>
    [Theory]
    [InlineData("013_IsFileExists")]
    [InlineData("019_ChrArray")]
    [InlineData("034_DirExists")]
    [InlineData("036_ChangeDir")]
    [InlineData("042_Dirls")]
    [InlineData("047_ReadSmpl", "Taro\nA\n")]
    [InlineData("061_DriveType")]
    public void QuitsQuietlyAtEndOfInput(string part, string stdin = "")
    {
        using var box = new Sandbox();
        box.Run(part, stdin, seconds: 20);
        // Only stderr is checked, not the exit code or the output.
        Assert.Equal("", box.Err);
    }

    [Fact]
    public void DateFormatShowsNow()
    {
        using var box = new Sandbox();
        // The invariant culture fixes the MM/dd/yyyy form, which the part's short date and
        // ToString lines must both show.
        var today = DateTime.Now.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture);
        Sandbox.InOrder(box.Run("025_DTFormat"), "LongDateString=", "LongTimeString=", "ShortDateString=" + today, "ToString=" + today);
    }

    [Fact]
    public void ArrayPrintsFiveRandomNumbersThenTheNames()
    {
        using var box = new Sandbox();
        var lines = box.Run("053_Array").Split('\n');
        Assert.Equal("配列のサイズ=5", lines[0]);
        Assert.All(lines[2..7], line => Assert.True(int.Parse(line) >= 0));
        Assert.Equal(new[] { "配列のサイズ=3", "配列の内容", "Pochi", "Kenta", "山田花子" }, lines[7..12]);
    }

    [Fact]
    public void BothThreadsPrintTheirSymbols()
    {
        using var box = new Sandbox();
        // Counts each non-whitespace character, so the result does not depend on how the two
        // threads interleave.
        var counts = box.Run("041_MultiThreads").Where(c => !char.IsWhiteSpace(c))
            .GroupBy(c => c).ToDictionary(g => g.Key, g => g.Count());
        Assert.Equal(2, counts.Count);
        Assert.True(counts['*'] > 0);
        // Exactly two symbols appear: '*' at least once, and the other exactly 25 times.
        Assert.Equal(25, counts.Single(pair => pair.Key != '*').Value);
    }

    [Fact]
    public void FoldersAreThoseOfTheRun()
    {
        using var box = new Sandbox();
        Assert.Contains($"カレントディレクトリ={box.Dir},", box.Run("020_pwd"));
        // Exe locates the part's build output, whose folder the part must report as where it runs
        // from.
        var exeDir = Path.GetDirectoryName(Sandbox.Exe("024_AppExePath"));
        Assert.Contains($"このプログラムは{exeDir}/で実行中", box.Run("024_AppExePath"));
        // With HOME set to the box, Desktop resolves under it and MyDocuments to the box itself,
        // while Temp stays at /tmp.
        Sandbox.InOrder(box.Run("066_SpecialDir"), $"デスクトップ:{box.Dir}/Desktop\n", $"MyDocuments:{box.Dir}\n",
            $"現在のユーザーデータ:{box.Dir}/", "すべてのユーザーデータ:", "Tempフォルダ(1):/tmp");
    }
}
