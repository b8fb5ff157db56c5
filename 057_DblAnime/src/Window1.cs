/*
 * Animates the ellipse's height toward 200 when the window loads and repeats the animation
 * forever; the empty App class only declares the application type.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media.Animation;
using System.Windows.Shapes;

namespace DblAnime
{
  /// <summary>
  /// Window1.xaml の相互作用ロジック
  /// </summary>
  public partial class Window1 : System.Windows.Window
  {
    public Window1()
    {
      InitializeComponent();
    }

    private void Window_Loaded(object sender, System.Windows.RoutedEventArgs e)
    {
      DoubleAnimation a = new DoubleAnimation();
      a.To = 200;                       // 目標の要素の高さ
      a.By = 10;                        // 高さを１０ずつ変更する
      a.Duration = TimeSpan.FromSeconds(5);  // 継続時間
      a.RepeatBehavior = RepeatBehavior.Forever;          // 一度のアニメーションが終わったらアニメーションを再開始する

      // アニメーションを開始
      ellipse1.BeginAnimation(Ellipse.HeightProperty, a);
    }
  }

  /// <summary>
  /// App
  /// </summary>
  public partial class App : System.Windows.Application
  {
  }
}
