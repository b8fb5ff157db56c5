/*
 * Sends one fixed test mail through an SMTP server on port 25 without authentication, printing a
 * line before and after sending. An SmtpException from the send is caught and recorded in a flag,
 * so the message is still disposed and a failure line is printed instead of the program ending
 * with the exception.
 */
using System;
using System.Net.Mail;

namespace MailSend
{
    class Program
    {
        static void Main(string[] args)
        {
            // Starts true and is cleared only by the SmtpException handler, so it alone picks the
            // final console message.
            bool blResult = true;

            // SMTP Authを指定しない場合
            SmtpClient smtp =
                new SmtpClient("smtp.mailhost.example", 25);

            //送信者アドレスを作成
            MailAddress from = new MailAddress("sender@mailhost.example");

            //宛先アドレスを作成
            MailAddress to = new MailAddress("receiver@recipient.example");

            //MailMessageオブジェクトの作成
            MailMessage msg = new MailMessage(from, to);

            //件名の指定
            msg.Subject = "Test message";

            //本文の指定
            msg.Body = "Hello, Dogs.";

            //コンソールに表示
            Console.WriteLine("メッセージ送信中...");

            try
            {
                //メッセージ送信
                smtp.Send(msg);
            }
            catch (SmtpException)
            {
                blResult = false;
            }

            //後始末
            msg.Dispose();

            //コンソールにメッセージを表示し終了
            if(blResult == true)
                Console.WriteLine("送信しました。");
            else
                Console.WriteLine("送信できません。");
        }
    }
}
