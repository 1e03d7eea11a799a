/*
 * Sends MailMessage objects through an SmtpClient built from an mcAccount's server and login, and
 * reports the outcome as a status string. SendMessage sends synchronously and retries the whole
 * message when a recipient mailbox is busy or unavailable. SendCompletedCallback writes the same
 * mailSent field for asynchronous sends.
 */
using System;
using System.Net;
using System.Net.Mail;
using System.ComponentModel;
using iVesCnfg;
using System.Threading;

namespace MailSender
{
    public class SendEmail: IDisposable
    {
        /// <summary>
        /// The status of this sender's last send
        /// </summary>
        protected string mailSent;
        SmtpClient client;
        public SendEmail(mcAccount account)
        {
            client = new SmtpClient(account.SMTP_Server);
            client.Credentials = new NetworkCredential(account.LoginID, account.Password);
            client.SendCompleted += new
              SendCompletedEventHandler(SendCompletedCallback);
        }
        /// <summary>
        /// Runs when an asynchronous send finishes and writes its status.
        /// </summary>
        protected void SendCompletedCallback(object sender,
                                           AsyncCompletedEventArgs e)
        {
            // UserState is whatever object was passed to the asynchronous send; the cast throws if
            // it is not a string.
            String token = (string)e.UserState;

            if (e.Cancelled)
            {
                mailSent = "canceled. " + token;
            }
            else if (e.Error != null)
            {
                mailSent = "error. " + token + " " + e.Error;
            }
            else
            {
                mailSent = "ok. " + token;
            }
        }
        /// <summary>
        /// Send email to the recipients (support bulk emailing)
        /// </summary>
        /// <param name="mail">email message</param>
        /// <returns>sending status</returns>
        public string SendMessage(MailMessage mail)
        {
                string userState = "Sending emails";
                mailSent = "";
                try
                {
                    client.Send(mail);
                    mailSent = "ok. " + userState;
                }
                catch (SmtpFailedRecipientsException sfre)
                {
                    for (int i = 0; i < sfre.InnerExceptions.Length; i++)
                    {
                        SmtpStatusCode statusCode = sfre.InnerExceptions[i].StatusCode;
                        if (statusCode == SmtpStatusCode.MailboxBusy ||
                            statusCode == SmtpStatusCode.MailboxUnavailable)
                        {
                            // Waits five seconds and resends the whole message to all recipients;
                            // an exception from this resend leaves SendMessage, because the catch
                            // below covers only the try block.
                            Thread.Sleep(5000);
                            client.Send(mail);
                            mailSent = "ok. " + userState;
                        }
                        else
                        {
                            // Failures are appended, so a mix can read "ok. Sending emailsMessage
                            // failed to ..." when one recipient was retried and another failed.
                            mailSent += string.Concat("Message failed to ",
                              sfre.InnerExceptions[i].ToString());
                        }
                    }
                }
                catch (Exception)
                {
                    mailSent += "Message Error";
                }
                // Returns "ok. Sending emails" on success; otherwise the text built up by the
                // catch blocks.
                return mailSent;
        }

        protected virtual void Dispose(bool disposing)
        {
        }
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
    }
}
