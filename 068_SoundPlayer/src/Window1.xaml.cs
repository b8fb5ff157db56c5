/*
 * Lets the user pick a sound file in a dialog, load it into the window's media element and show
 * its path in a label. The play and stop buttons then act on the most recently loaded file.
 */
using Microsoft.Win32;
using System;
using System.Windows;
using System.Windows.Controls;

namespace SoundPlayer
{
    /// <summary>
    /// Window1.xaml の相互作用ロジック
    /// </summary>
    public partial class Window1 : Window
    {

        public Window1()
        {
            InitializeComponent();
        }

        //「開く」ボタンを押したときに呼ばれるイベント

        private void btnOpen_Click(object sender, RoutedEventArgs e)
        {
            var dlg = new Microsoft.Win32.OpenFileDialog();
            dlg.Filter = "サウンドファイル|*.wav;*.ra;*.ram;*.au;*.aiff";
            var ret = dlg.ShowDialog();
            // ShowDialog returns a nullable bool, so both false and null count as a cancel, and
            // the current source stays as it was.
            if ((ret == false) || (ret == null)) return;

            mediaelm.Source = new Uri(dlg.FileName);
            label1.Content = dlg.FileName;
        }

      //  「再生」ボタンを押したときに呼ばれるイベント
        private void btnPlay_Click(object sender, RoutedEventArgs e)
        {
            mediaelm.Play();
        }

  // 「停止」ボタンを押したときに呼ばれるイベント
        private void btnStop_Click(object sender, RoutedEventArgs e)
        {
            mediaelm.Stop();
        }

    }
}
