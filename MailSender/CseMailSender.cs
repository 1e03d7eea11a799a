using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using System.Net;
using System.Net.Mail;
using System.Net.Mime;
using System.IO;
using iVesCnfg;
using iVesCmpgnMngr;


namespace MailSender
{
    public class CseMailSender : Form
    {
        private StatusStrip progressStatusStrip;
        private ToolStripProgressBar toolStripProgressBar;
        private Button goButton;
        private Button stopButton;
        private BackgroundWorker backgroundWorker;
        private ToolStripStatusLabel toolStripStatusLabel;
        private RichTextBox outputTextBox;
        private SplitContainer splitCont1;
        private SplitContainer splitCont2;
        private WebBrowser Thumbnail;
        private RichTextBox ConfirmBox;
        private SmtpClient client;
        private CampaignEvent MyCampaign;
        private int requestedCount;
        private string mailbody;
        private MailCenterList mailCenterList;
        private DataTable MailList;
        private AttachmentCollection mcAttachment;
        private bool CancelProcess;
        private string logtext;
        private string AutoMode;
        private Container components;
        private delegate void AppendTextDelegate(string line);
        






        private void AppendText(string line)
        {
           
            // DoWork calls this from the worker thread, so the call is marshalled onto the UI
            // thread. Invoke blocks the worker until the line has been appended.
            if (this.outputTextBox.InvokeRequired)
            {
                AppendTextDelegate appendText = new AppendTextDelegate(AppendText);
               
                Invoke(appendText, line);
            }
            else
            {
                
                // Matching is case-sensitive and the first hit wins, so "failed" and "**Completed
                // List**" must be tested before the bare "**". Lines built as "Sent ok" or "email
                // Sent ... Failed" match none of these and show in blue.
                if (line.Contains("failed"))
                {
                    outputTextBox.SelectionColor = Color.Red;
                }
                else if (line.Contains("email sent"))
                {
                    outputTextBox.SelectionColor = Color.Black;
                }
                else if (line.Contains("**Completed List**"))
                {
                    outputTextBox.SelectionColor = Color.Green;
                }
                else if (line.Contains("**"))
                {
                    outputTextBox.SelectionColor = Color.Red;
                }
                else
                {
                    outputTextBox.SelectionColor = Color.Blue;
                }
                

                this.outputTextBox.AppendText(line + Environment.NewLine);
            }
        }
        



        public CseMailSender()
        {
            
        }

        public CseMailSender(string cmpname, string cmpevent)
        {

            try
            {

                this.InitializeComponent();
                this.Text = "caldaRel Mail Sender " + cmpevent;
                MyCampaign = new CampaignEvent(cmpname, cmpevent);
                mailCenterList = new MailCenterList();

                if (!File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Personal) + @"\CaldarelMailer\Campaigns\MailList\" + MyCampaign.MailList))
                {
                    MessageBox.Show("Cannot find " + MyCampaign.MailList + " File!", "caldaRel Mail Sender");
                    Close();
                    return;
                }

                MailList = mailCenterList.GetRawList(Environment.GetFolderPath(Environment.SpecialFolder.Personal) + @"\CaldarelMailer\Campaigns\MailList\" + MyCampaign.MailList);

                this.mailbody = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + @"\CaldarelMailer\Campaigns\Emails\" + MyCampaign.EmailFile;

                if (!File.Exists(mailbody))
                {
                    MessageBox.Show("No Email File Found!" + "\n" + mailbody , "caldaRel Mail Sender");
                    Close();
                    return;
                }


                MailMessage mail = new MailMessage();
                // This MailMessage exists only to own an AttachmentCollection. The files are
                // loaded into it once, and the same Attachment objects are added to every per-row
                // message in DoWork.
                this.mcAttachment = mail.Attachments;

                string[] attachments = MyCampaign.Attachlist;

                 if (attachments.Length > 0)
                 {
                     
                     AttachFiles(attachments);
                     

                 }


                // This is the denominator for progress and the "of N" counts.
                requestedCount = MailList.Rows.Count;


                    mcAccount account = MyCampaign.MailServer;
                    client = new SmtpClient(account.SMTP_Server);
                    client.Port = account.Port;
                    client.Credentials = new NetworkCredential(account.LoginID, account.Password);

                    client.SendCompleted += new SendCompletedEventHandler(this.SendCompletedCallback);
                    this.AutoMode = MyCampaign.mode;



				progressStatusStrip = new StatusStrip();
				toolStripProgressBar = new ToolStripProgressBar();
				toolStripProgressBar.Enabled = false;
				toolStripStatusLabel = new ToolStripStatusLabel();
				progressStatusStrip.Items.Add(toolStripProgressBar);
				progressStatusStrip.Items.Add(toolStripStatusLabel);

                FlowLayoutPanel flowLayoutPanel1 = new FlowLayoutPanel();

                flowLayoutPanel1.Height = 35;
                flowLayoutPanel1.Dock = DockStyle.Bottom;

                this.splitCont1 = new SplitContainer();
                this.splitCont1.Orientation = Orientation.Horizontal;
                this.splitCont1.Dock = DockStyle.Fill;
                this.splitCont1.SplitterDistance = 58;

                this.splitCont2 = new SplitContainer();
                this.splitCont2.Orientation = Orientation.Vertical;
                this.splitCont2.Dock = DockStyle.Fill;

                this.ConfirmBox = new RichTextBox();
                this.ConfirmBox.ReadOnly = true;
                this.ConfirmBox.Multiline = true;
                this.ConfirmBox.Dock = DockStyle.Fill;


                this.Thumbnail = new WebBrowser();
                this.Thumbnail.AllowWebBrowserDrop = false;

                this.Thumbnail.DocumentCompleted += new WebBrowserDocumentCompletedEventHandler(this.Thumbnail_DocumentCompleted);
               
                
                this.splitCont2.Panel1.Controls.Add(this.ConfirmBox);
                this.splitCont2.Panel2.Controls.Add(this.Thumbnail);
                

                this.splitCont2.SplitterDistance = 90;
                this.splitCont1.Panel1.Controls.Add(this.splitCont2);

                this.outputTextBox = new RichTextBox();
                this.outputTextBox.ReadOnly = true;
                this.outputTextBox.Height = 200;
                this.outputTextBox.Width = 400;
                outputTextBox.Dock = DockStyle.Top;
                this.outputTextBox.Text = "Ready";
				outputTextBox.BackColor = Color.White;
                


                this.splitCont1.Panel2.Controls.Add(outputTextBox);

                this.Controls.Add(splitCont1);

                this.goButton = new Button();
                this.goButton.Text = "&Start";
                this.goButton.Anchor = ((AnchorStyles)(AnchorStyles.Right));
                this.goButton.Click += new System.EventHandler(this.goButton_Click);
                flowLayoutPanel1.Controls.Add(this.goButton);
                this.stopButton = new Button();
                this.stopButton.Text = "&Close";
                this.stopButton.Anchor = ((AnchorStyles)(AnchorStyles.Right));
                this.stopButton.Click += new System.EventHandler(this.stopButton_Click);
                flowLayoutPanel1.Controls.Add(this.stopButton);
                this.Controls.Add(flowLayoutPanel1);

                this.Controls.Add(progressStatusStrip);
                this.backgroundWorker = new BackgroundWorker();
                this.backgroundWorker.WorkerReportsProgress = true;
				backgroundWorker.DoWork += new System.ComponentModel.DoWorkEventHandler(this.backgroundWorker_DoWork);
				backgroundWorker.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.backgroundWorker_RunWorkerCompleted);
				backgroundWorker.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(this.backgroundWorker_ProgressChanged);
                StartPosition = FormStartPosition.CenterParent;
                
                
                // With no title-bar close box, the buttons are the only way out, so every exit
                // goes through stopButton_Click and its logging.
                ControlBox = false;
            }
            catch
            {
                // Releases the partly built form before the exception reaches the caller.
                Dispose();
                throw;
            }

        }

        private void DisposeComponents()
        {
            if (components != null)
            {
                components.Dispose();
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                try
                {
                    DisposeComponents();
                }
                finally
                {
                    // The base disposal still runs if disposing the components throws.
                    base.Dispose(true);
                }
            }
            else
            {
                base.Dispose(false);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(CseMailSender));
            this.SuspendLayout();
			AutoScaleDimensions = new SizeF(6f, 13f);
			this.AutoScaleMode = AutoScaleMode.Font;
			ClientSize = new Size(438, 422);
			FormBorderStyle = FormBorderStyle.FixedToolWindow;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "CseMailSender";
			this.Text = "MailSender";
			this.Load += new System.EventHandler(this.CseMailSender_Load);
            this.ResumeLayout(false);
            
        }

        // type guards
        private bool IsSmtpException(Exception ex)
        {
            return ex is SmtpException;
        }

        private bool IsSmtpFailedRecipientException(Exception ex)
        {
            return ex is SmtpFailedRecipientException;
        }

        private void AttachFiles(string[] filenames)
        {
            for (int n = 0; n < filenames.Length; n++)
            {
                string fn = filenames[n];

                if (File.Exists(fn))
                {
                    //attach the file onto the email program 
                    Attachment data = new Attachment(fn);
                    ContentDisposition disposition = data.ContentDisposition;
                    disposition.CreationDate = File.GetCreationTime(fn);
                    disposition.ModificationDate = File.GetLastWriteTime(fn);
                    disposition.ReadDate = File.GetLastAccessTime(fn);
                    disposition.FileName = Path.GetFileName(fn);
                    mcAttachment.Add(data);

                }
               
            }



            
        }

       
        private void CseMailSender_Load(object sender, EventArgs e)
        {
            CampaignEvent m = MyCampaign;

            ConfirmBox.BackColor = Color.Yellow;

            ConfirmBox.SelectionFont = new Font("Arial", 9, FontStyle.Bold);

                ConfirmBox.SelectionColor = Color.Blue;
                ConfirmBox.SelectedText = "\tJOB TASK CONFIRMATION " + Environment.NewLine;

                SetTitle();
                ConfirmBox.SelectedText = "Campaign Info" + Environment.NewLine;
                SetPrompt();
                ConfirmBox.SelectedText = "   - Name: ";
                SetText();
                ConfirmBox.SelectedText = m.CampaignName + Environment.NewLine;

                ConfirmBox.SelectionColor = Color.DarkBlue;
                SetPrompt();
                ConfirmBox.SelectedText = "   - Event: ";
                SetText();
                ConfirmBox.SelectedText = m.EventName + Environment.NewLine;

                SetTitle();
                ConfirmBox.SelectedText = "Sender Info" + Environment.NewLine;
                SetPrompt();
                ConfirmBox.SelectedText = "   - Name: ";
                SetText();
                ConfirmBox.SelectedText = m.SenderName + Environment.NewLine;
                SetPrompt();
                ConfirmBox.SelectedText = "   - Email: ";
                SetText();
                ConfirmBox.SelectedText = m.MailServer.SendEmail + Environment.NewLine;

                SetTitle();
                ConfirmBox.SelectedText = "Email Settings" + Environment.NewLine;
                SetPrompt();
                ConfirmBox.SelectedText = "   - Subject: ";
                SetText();
                ConfirmBox.SelectedText = m.Subject + Environment.NewLine;
                SetPrompt();
                ConfirmBox.SelectedText = "   - HTML File: ";
                SetText();
                ConfirmBox.SelectedText = m.EmailFile + Environment.NewLine;
                SetPrompt();
                ConfirmBox.SelectedText = "   - List: ";
                SetText();
                ConfirmBox.SelectedText = m.MailList + Environment.NewLine;
                SetPrompt();
                ConfirmBox.SelectedText = "   - Count: ";
                SetText();
                ConfirmBox.SelectedText = MailList.Rows.Count + " emails to send." + Environment.NewLine;

                // The estimate allows 3000 ms per address. Example: 250 rows is 750 s, or 12.5
                // minutes.
                double estimatedMinutes = Math.Round((MailList.Rows.Count * 3000 * 0.001) / 60,2);
                SetPrompt();
                ConfirmBox.SelectedText = "   - Estimated Time: ";
                SetText();
                ConfirmBox.SelectedText = estimatedMinutes + " minutes.";

                


            // The HTML file is read as UTF-16 (Encoding.Unicode); DoWork reads it the same way.
            // Zooming waits for DocumentCompleted, because Body does not exist before then.
            Thumbnail.DocumentText = iVes.SetMailTextField(File.ReadAllText(mailbody, Encoding.Unicode));

            

            // In automatic mode the run starts straight from Load, without waiting for the Start
            // button.
            if (AutoMode == "1")
            {
                StartEvent();
                
                
            }
            
            Text = m.EventName + ", " + m.CampaignName + " - caldaRel Mail Sender";
            
        }

        private void SetPrompt()
        {
            ConfirmBox.SelectionColor = Color.DarkBlue;
            ConfirmBox.SelectionFont = new Font("Arial", 9, FontStyle.Bold);
        }

        private void SetText()
        {
            ConfirmBox.SelectionColor = Color.DarkGreen;
            ConfirmBox.SelectionFont = new Font("Arial", 9, FontStyle.Regular);
        }

        private void SetTitle()
        {
            ConfirmBox.SelectionColor = Color.Blue;
            ConfirmBox.SelectionFont = new Font("Arial", 9, FontStyle.Bold);
        }

        private void goButton_Click(object sender, EventArgs e)
        {
            StartEvent();
            
        }

        private void StartEvent()
        {
            goButton.Enabled = false;
			toolStripProgressBar.Enabled = true;

            outputTextBox.Clear();

            
            stopButton.Text = "Cancel";

            DateTime s = DateTime.Now;
            CampaignEvent m = MyCampaign;

            string separator = "~";
            // Log fields are '~'-separated: campaign, event, time, "Started", row count, mode,
            // "---".
            string logLine = m.CampaignName + separator + m.EventName + separator + s + "~Started~" + MailList.Rows.Count + "~" + SendMode() + "~" + "---";

            
            
            this.logtext = logLine;
            CampaignMethod.EventsLog(logLine);
            RegisterCampaignEvent();

            this.backgroundWorker.WorkerSupportsCancellation = true;
            this.backgroundWorker.RunWorkerAsync();
            
        
        }


        private void RegisterCampaignEvent()
        {
            // MailID must contain a '-', otherwise m[1] throws. The part before the dash also
            // fills mc_cs_name in the body.
            string[] m = MyCampaign.MailID.Split('-');
            CampaignMethod.CampaignUpdate(m[0], m[1], MyCampaign.Subject, 0);

            //update mode
            this.MyCampaign.mode = "0";
            this.MyCampaign.Status = "running";
            CampaignMethod.UpdateEvent(this.MyCampaign);
        }

        


        private string SendMode()
        {
            string res;
            res = "Manual";
            if (this.AutoMode == "1")
            {
                res = "Automatic";
            }

            return res;
        }

        /// <summary>
        /// The button caption doubles as the run state. "Cancel" means a run is in progress.
        /// "Close" means a cancel was requested, and closing then logs a "Canceled" line. The
        /// initial "&amp;Close" and the final "&amp;Finish" match neither, so they close without
        /// logging.
        /// </summary>
        private void stopButton_Click(object sender, EventArgs e)
        {
            if (stopButton.Text == "Cancel")
            {
                stopButton.Text = "Close";
                // CancelAsync alone does not stop the loop; CancelProcess is what DoWork checks.
                this.backgroundWorker.CancelAsync();
                CancelProcess = true;
                this.backgroundWorker.ReportProgress(100, "Cancelling");

                
                DateTime s = DateTime.Now;
                string separator = "~";
                CampaignEvent m = MyCampaign;

                string logLine = m.CampaignName + separator + m.EventName + separator + s + "~Cancelling~" + 0 + "~" + SendMode() + "~" + "---";

                logtext = logLine;
                CampaignMethod.EventsLog(logLine);

            }
            else if (stopButton.Text == "Close")
            {
                CampaignEvent m = MyCampaign;

                DateTime s = DateTime.Now;
                string separator = "~";

                string logLine = m.CampaignName + separator + m.EventName + separator + s + "~Canceled~" + 0 + "~" + SendMode() + "~" + "---";

                
                logtext = logLine;
                CampaignMethod.EventsLog(logLine);

                // The message being sent goes out first, so that the worker and its completion
                // handler are done with the window before it closes.
                stopButton.Enabled = false;
                while (this.backgroundWorker.IsBusy)
                {
                    Application.DoEvents();
                    Thread.Sleep(10);
                }
                this.Close();
                
            }
            else
            {
                
                this.Close();
                
            }
        }
        private void SendCompletedCallback(object sender, AsyncCompletedEventArgs e)
        {
            string token = (string)e.UserState;

            string result;
            if (e.Error != null)
            {
                result = "error. " + token + " " + e.Error.ToString();
            }
            else
            {
                result = "ok. " + token;
            }

            this.AppendText(result);

        }
        

        private void backgroundWorker_DoWork(object sender, DoWorkEventArgs e)
        {

            // Reset on every run so that a previous cancel does not stop a new run.
            CancelProcess = false;

            int count = 0;

            // Campaign-wide placeholders are replaced once, here, before the loop. Only
            // {Recvr_Name} and {Recvr_Email} are replaced per row.
            string mailText = iVes.BuildEmail(File.ReadAllText(mailbody, Encoding.Unicode));
            
            this.backgroundWorker.ReportProgress(0, "Working...");



            //mailer define

            mailText = mailText.Replace("mc_ms_id", MyCampaign.MailID);

            //unsubscription

            mailText = mailText.Replace("mc_cs_name", MyCampaign.MailID.Split('-')[0]);
            mailText = mailText.Replace("cs_email_subject", MyCampaign.Subject);
            mailText = mailText.Replace("&web_host;", MyCampaign.McWebHost);
            
                        
            
            int errorCount = 0;


            foreach (DataRow row in MailList.Rows)
            {
                // The loop checks this flag rather than CancellationPending, so a cancel takes
                // effect only between messages.
                if (CancelProcess)
                {
                    break;
                }



                MailMessage message = new MailMessage();
                CampaignEvent m = MyCampaign;

                // The sender is passed as one "Name<address>" string and parsed by MailAddress.
                MailAddress fromAddress = new MailAddress(m.SenderName + "<" + m.MailServer.SendEmail + ">");
                message.From = fromAddress;


                if (mcAttachment != null)
                {
                    foreach (Attachment attachment in mcAttachment)
                    {
                        // The same attachment goes with every message: its file is read again from the start.
                        attachment.ContentStream.Position = 0;
                        message.Attachments.Add(attachment);
                    }
                }



                // Column 1 may hold several addresses separated by ';', and each one goes to To. A
                // blank cell or a malformed address leaves To empty, so the send throws and the
                // row is counted as failed.
                if (row[1].ToString().Trim().Length > 0)
                {
                    string[] mails = row[1].ToString().Split(';');

                    for (int k = 0; k < mails.Length; k++)
                    {
                        string s = mails[k];
                        try
                        {
                            MailAddress to = new MailAddress(s);
                            message.To.Add(to);
                        }
                        catch (FormatException) { }
                        catch (ArgumentException) { }
                    }
                }

                // Column 1 is either "Name <user@host>" or a bare address. "Name <user@host>"
                // gives the name "Name " (trailing space kept) and the email "user@host". A bare
                // "user@host" gives the name "user" and the whole cell as the email.
                string[] nameAndEmail = row[1].ToString().Split('<');

                string body;

                if (nameAndEmail.Length > 1)
                {
                    body = mailText.Replace("{Recvr_Name}", nameAndEmail[0]);
                    
                    string email = nameAndEmail[1].Replace(">", "");
                    body = body.Replace("{Recvr_Email}", email);
                }
                else 
                {
                    string[] emailParts = row[1].ToString().Split('@');
                    body = mailText.Replace("{Recvr_Name}", emailParts[0]);

                    body = body.Replace("{Recvr_Email}", row[1].ToString());
                }
                
                


                message.Body = body;
                message.Subject = MyCampaign.Subject;
                message.IsBodyHtml = MyCampaign.IsHTML;
                message.Priority = (MailPriority)MyCampaign.Priority;

                

                count = count + 1;

                // Example: row 3 of 12 gives ratio 0.25 and a progress value of 25. requestedCount
                // is non-zero whenever the loop body runs.
                float ratio = (float)count / (float)requestedCount;
                int progressPercentage = (int)(ratio * 100);

                try
                {
                    string res = SendMessage(message);
                    // This 2-second pause runs only when SendMessage returns; it is skipped when
                    // it throws.
                    Thread.Sleep(2000);
                    
                    if (res == "ok")
                    {
                        res = count + "-" + row[1].ToString() + " Sent ok";
                    }
                    else
                    {
                        res = count + "-" + row[1].ToString() + " " + res;
                    }
                    
                    this.AppendText(res);
                }
                catch (Exception ex)
                {
                    string result = count + "-" + row[1].ToString() + " failed " + ex.Message;
                    this.AppendText(result);
                    errorCount = errorCount + 1;
                    
                }

                // Only exceptions that escape SendMessage increase errorCount. Recipient failures
                // caught inside SendMessage come back as a "failed-" string and still count as
                // sent. Example: 2 errors after 8 rows gives ratio 0.25 and success 75.
                ratio = (float)errorCount / (float)count;
                float success = 100 - (ratio * 100);

                string status = count + " of " + requestedCount + " Sent - " + errorCount + " failed - " + success + " success";

                this.backgroundWorker.ReportProgress(progressPercentage, status);



            }


            if (CancelProcess)
            {
                this.backgroundWorker.ReportProgress(100, "Canceling!");
            }
            else
            {
                // With an empty list, count stays 0 and the float division gives NaN, which is
                // then shown and written to the log.
                float ratio = (float)errorCount / (float)count;
                float success = 100 - (ratio * 100);

                string result = count + " of " + requestedCount + " email Sent - " + errorCount + " Failed - " + success + " success";
                this.AppendText(result);

                string separator = "~";
                // This summary becomes the tail of the "completed" log line in RunWorkerCompleted.
                // After a cancel, logtext still holds the "Cancelling" line from stopButton_Click,
                // and that line is nested instead.
                this.logtext = count + " of " + requestedCount + separator + errorCount + separator + success + "%";
                this.backgroundWorker.ReportProgress(100, "Complete!");
            }


            
        }

        private void backgroundWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Only exceptions that escape DoWork arrive here, and each is shown. Per-message
            // failures are caught inside the loop.
            if (IsSmtpException(e.Error))
            {
                this.outputTextBox.AppendText(Environment.NewLine + "**" + e.Error.Message + "**");
                

            }
            else if (IsSmtpFailedRecipientException(e.Error))
            {
                this.outputTextBox.AppendText(Environment.NewLine + "**" + e.Error.Message + "**");
            }
            else if (e.Error != null)
            {
                this.outputTextBox.AppendText(Environment.NewLine + "**" + e.Error.Message + "**");
            }
            else
            {
                this.outputTextBox.AppendText(Environment.NewLine + "**Completed List**");
            }

            DateTime s = DateTime.Now;
            string separator = "~";
            CampaignEvent m = MyCampaign;

            string logLine = m.CampaignName + separator + m.EventName + separator + s + "~completed~" + logtext;

            logtext = logLine;

            CampaignMethod.EventsLog(logLine);

            
            this.stopButton.Text = "&Finish";
			toolStripProgressBar.Enabled = false;
            this.goButton.Enabled = false;
            this.Text = "caldaRelMailer";

            // The status becomes "sent" whenever the worker ends, including after a cancel or an
            // error.
            this.MyCampaign.Status = "sent";
            CampaignMethod.UpdateEvent(this.MyCampaign);

            if (this.AutoMode == "1")
            {
                // This runs on the UI thread, so the window stays frozen for 4 seconds before
                // closing.
                Thread.Sleep(4000);
                this.Close();
            }

        }

        private void backgroundWorker_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            

            
                // The values reported are always between 0 and 100.
                this.toolStripProgressBar.Value = e.ProgressPercentage;
                this.toolStripStatusLabel.Text = string.Concat("Processing ", e.UserState);

                this.Text = "Mail Sender Progress: " + e.ProgressPercentage + "% - " + e.UserState ;
                
                
            
        }
        private string SendMessage(MailMessage mail)
        {
            //try to send


            string res = "";
            try
            {
                
                
                client.Send(mail);
                
                               
                res = "ok";

            }
            catch (SmtpFailedRecipientsException ex)
            {
                // Each failed recipient adds its own "failed-" text, so the row is shown in red. A
                // busy or unavailable mailbox adds a 5-second pause per recipient. Any other
                // exception goes on to the catch in DoWork.
                for (int i = 0; i < ex.InnerExceptions.Length; i++)
                {
                    SmtpStatusCode s = ex.InnerExceptions[i].StatusCode;
                    if (s == SmtpStatusCode.MailboxBusy || s == SmtpStatusCode.MailboxUnavailable)
                    {
                        res = res + "failed-" + ex.InnerExceptions[i];
                        Thread.Sleep(5000);
                        
                    }
                    else
                    {
                        res = res + "failed-" + ex.InnerExceptions[i];
                        
                    }
                }
            }

            return res;
        }

       
        private void Thumbnail_DocumentCompleted(object sender, WebBrowserDocumentCompletedEventArgs e)
        {
            ThumbNailZoom();
        }

        private void ThumbNailZoom()
        {
            HtmlElement body = Thumbnail.Document.Body;
            // The preview is shrunk so that the whole message fits the small pane.
            body.Style += ";zoom:24%";
        }

    }


}
