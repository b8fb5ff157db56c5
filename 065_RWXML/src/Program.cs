/*
 * Loads sample.xml from two directories up, prints the root element's name and the text of the
 * first Name and Tel elements, then replaces both texts and saves the changed document as dest.xml
 * in that same folder, leaving the source file as it was.
 */
using System;
using System.Xml;

namespace RWXML
{
    /// <summary>
    /// XmlDocument を使ってXMLを読み書き
    /// （コンソールへ直接出力するバージョン）
    /// </summary>
    class Program
    {
        static void Main(string[] args)
        {
            XmlDocument dom = new XmlDocument();  // XML文書自体を表す
            // With no resolver, external DTDs or entities that the XML references are not fetched
            // while loading.
            dom.XmlResolver = null;

            try
            {
                dom.Load("../../sample.xml");  // XMLファイルを読み込む。
            }
            catch (System.IO.FileNotFoundException) //ファイルが見つからない場合のエラー
            {
                Console.WriteLine("ファイルが見つかりません。");
                return;
            }

            XmlElement root = dom.DocumentElement;  // ファイルの一番外側のタグを取得
            Console.WriteLine("{0}を読み込みました。", root.Name);

            XmlNodeList nodelist1 = root.GetElementsByTagName("Name");  // 特定のタグとその中身を取得
            // Expects at least one Name element whose first child node holds its text; the same
            // holds for Tel below.
            XmlNode name = nodelist1.Item(0);  //テキストの読み込み
            Console.WriteLine("Name={0}", name.FirstChild.Value);  //取得したタグの値が出力される
            name.FirstChild.Value = "山田 太郎";  //テキストの書き込み

            XmlNodeList nodelist2 = root.GetElementsByTagName("Tel");
            XmlNode tel = nodelist2.Item(0);
            Console.WriteLine("Tel={0}", tel.FirstChild.Value);
            tel.FirstChild.Value = "1234-5678";

            dom.Save("../../dest.xml");  //書き込んだXMLドキュメントは上書きせず別ファイル（dest.xml）に保存。
            Console.WriteLine("XMLドキュメントを書き込みました");
        }
    }
}
