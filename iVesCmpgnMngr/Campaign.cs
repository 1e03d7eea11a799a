using System;
using System.Data;
using System.Collections.Generic;
using System.IO;
using iVesCnfg;

namespace iVesCmpgnMngr
{
    /// <summary>
    /// A campaign is one .mcc file in the Campaigns folder, and its name is the file name without
    /// the extension.
    /// </summary>
    public class Campaign
    {
        public int id;
        public string CampaignName;
        public List<CampaignEvent> Events;
        public Campaign()
        {
            CampaignName = "";
            this.id = 0;
            Events = new List<CampaignEvent>();
        }
        /// <summary>
        /// Events are loaded by column position. A non-numeric server, list source or priority, or
        /// a non-boolean IsHTML, throws out of the constructor.
        /// </summary>
        public Campaign(string campaignName)
        {
            DataTable dt = CampaignMethod.getCampaignEvents(campaignName);
            Events = new List<CampaignEvent>();
            foreach (DataRow dr in dt.Rows)
            {
                CampaignEvent newEvent = new CampaignEvent();
                newEvent.EventName = dr[0].ToString();
                newEvent.EmailFile = dr[1].ToString();
                newEvent.MailList = dr[2].ToString();
                newEvent.LaunchDate = dr[3].ToString();
                newEvent.LaunchTime = dr[4].ToString();
                newEvent.Status = dr[5].ToString();
                newEvent.mode = dr[6].ToString();
                // Column 7 holds the mail server ID as AddNewEvent writes it, and it is passed to
                // getMailServer unchanged.
                newEvent.MailServer =  iVesSettings.getMailServer(int.Parse(dr[7].ToString()));
                newEvent.SenderName = dr[8].ToString();
                newEvent.Subject = dr[9].ToString();
                newEvent.MailID = dr[10].ToString();
                newEvent.ListSource = int.Parse(dr[11].ToString());
                newEvent.Priority = int.Parse(dr[12].ToString());
                newEvent.IsHTML = bool.Parse(dr[13].ToString());
                // An empty attachment column splits into one empty string, not an empty array.
                newEvent.Attachlist = dr[14].ToString().Split(',');
                newEvent.McWebHost = dr[15].ToString();
                Events.Add(newEvent);
            }
        }
    }

    /// <summary>
    /// One line of a .mcc file. Its field order follows the 16 columns of getCampaignEvents.
    /// </summary>
    public class CampaignEvent               
    {
        public int id;
        public string CampaignName;
        public string EventName;
        public string EmailFile;
        public string MailList;
        public string LaunchDate;
        public string LaunchTime;
        public string Status;
        public string mode;
        public string SenderName;
        public mcAccount MailServer;
        public int ListSource;
        public string Subject;
        public string MailID;
        public int Priority;
        public bool IsHTML;
        public string[] Attachlist;
        public string McWebHost;
        public CampaignEvent() 
        {
            
        }
        /// <summary>
        /// When the event is not found, every field except CampaignName keeps its default.
        /// </summary>
        public CampaignEvent(string campaignName , string eventName)
        {
             DataTable dt = CampaignMethod.getCampaignEvents(campaignName);
             CampaignName = dt.TableName;
             DataRow eventRow = dt.Rows.Find(eventName);
             if (eventRow != null)
             {
                 EventName = eventRow[0].ToString();
                 EmailFile = eventRow[1].ToString();
                 MailList = eventRow[2].ToString();
                 LaunchDate = eventRow[3].ToString();
                 LaunchTime = eventRow[4].ToString();
                 Status = eventRow[5].ToString();
                 mode = eventRow[6].ToString();
                 MailServer = iVesSettings.getMailServer(int.Parse(eventRow[7].ToString()));
                 SenderName = eventRow[8].ToString();
                 Subject = eventRow[9].ToString();
                 MailID = eventRow[10].ToString();
                 // TryParse leaves 0 or false when the stored text does not parse, instead of
                 // throwing.
                 int.TryParse(eventRow[11].ToString(), out ListSource);
                 int.TryParse(eventRow[12].ToString(), out Priority);
                 bool.TryParse(eventRow[13].ToString(), out IsHTML);
                 Attachlist = eventRow[14].ToString().Split(',');
                 McWebHost = eventRow[15].ToString();
                }
          }
    }

    /// <summary>
    /// Events are stored one per line as 16 values, each followed by '~'. No value may contain '~'
    /// or a line break, or the columns shift on read.
    /// </summary>
    public class CampaignMethod
    {
        public static DataTable getCampaignEvents(string campaignName)
        {
            DataTable events = new DataTable();
            events.TableName = campaignName;
            string[] cols = { "Event", 
                              "EmailFile", 
                              "MailList", 
                              "LaunchDate", 
                              "LaunchTime", 
                              "Status", 
                              "mode",
                              "SenderEmail",
                              "SenderName",
                              "Subject",
                              "MailID",
                              "ListSource",
                              "Priority",
                              "IsHTML",
                              "Attachments",
                              "McHost"};
            foreach (string column in cols)
            {
                events.Columns.Add(column);
            }
            // Event is the key. Rows.Find searches by event name, and
            // a second row with the same name makes Rows.Add throw a ConstraintException.
            events.PrimaryKey = new DataColumn[] { events.Columns[0] };

            string campaignFile = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns\\" + campaignName + ".mcc";
            // A campaign without a file yet gives an empty table. An unreadable file, a malformed
            // line or a duplicate event name throws, so that no caller rewrites the file from a
            // partial table.
            try
            {
                using (StreamReader reader = new StreamReader(campaignFile))
                {
                    while (reader.Peek() >= 0)
                    {
                        string[] data = reader.ReadLine().Split('~');
                        DataRow newRow = events.NewRow();
                        newRow.BeginEdit();
                        // Every line ends with '~', so Split yields one empty trailing part. The 16
                        // values plus the trailer give 17 parts, and the last one is skipped.
                        for (int i = 0; i < data.Length - 1; i++)
                        {
                            newRow[i] = data[i];
                        }
                        newRow.EndEdit();
                        events.Rows.Add(newRow);
                    }
                }
                events.AcceptChanges();
            }
            catch (FileNotFoundException)
            {
            }
            catch (DirectoryNotFoundException)
            {
            }
            return events;
        }

        /// <summary>
        /// The table is reloaded from disk, the row is appended and the whole file is rewritten. An
        /// event name already in the campaign throws out of this method, and MailServer and
        /// Attachlist must not be null.
        /// </summary>
        public static string AddNewEvent(CampaignEvent campaignEvent)
        {
            DataTable dt = getCampaignEvents(campaignEvent.CampaignName);
            DataRow dr = dt.NewRow();
            dr.BeginEdit();
            dr[0] = campaignEvent.EventName;
            dr[1] = campaignEvent.EmailFile;
            dr[2] = campaignEvent.MailList;
            dr[3] = campaignEvent.LaunchDate;
            dr[4] = campaignEvent.LaunchTime;
            dr[5] = campaignEvent.Status;
            dr[6] = campaignEvent.mode;
            dr[7] = campaignEvent.MailServer.ID;
            dr[8] = campaignEvent.SenderName;
            dr[9] = campaignEvent.Subject;
            dr[10] = campaignEvent.MailID;
            dr[11] = campaignEvent.ListSource;
            dr[12] = campaignEvent.Priority;
            dr[13] = campaignEvent.IsHTML;
            string attachments = string.Empty;
            foreach (string attachment in campaignEvent.Attachlist)
            {
                attachments += attachment + ",";
            }
            // Attachments are joined with commas, so {"a.pdf","b.doc"} gives "a.pdf,b.doc" and
            // names must not contain ','. Trim also drops the commas left by empty first or last
            // entries.
            dr[14] = attachments.Trim(',');
            dr[15] = campaignEvent.McWebHost;
            dr.EndEdit();
            dt.Rows.Add(dr);
            dt.AcceptChanges();
            return UpdateEvents(dt);
        }

        /// <summary>
        /// Rows are matched on EventName, so this method cannot rename an event; RenameEvent does
        /// that. When the event is absent it returns "not found" without writing.
        /// </summary>
        public static string UpdateEvent(CampaignEvent campaignEvent)
        {
            DataTable dt = getCampaignEvents(campaignEvent.CampaignName);
            DataRow dr = dt.Rows.Find(campaignEvent.EventName);
            if (dr != null)
            {
                dr.BeginEdit();
                dr[0] = campaignEvent.EventName;
                dr[1] = campaignEvent.EmailFile;
                dr[2] = campaignEvent.MailList;
                dr[3] = campaignEvent.LaunchDate;
                dr[4] = campaignEvent.LaunchTime;
                dr[5] = campaignEvent.Status;
                dr[6] = campaignEvent.mode;
                dr[7] = campaignEvent.MailServer.ID;
                dr[8] = campaignEvent.SenderName;
                dr[9] = campaignEvent.Subject;
                dr[10] = campaignEvent.MailID;
                dr[11] = campaignEvent.ListSource;
                dr[12] = campaignEvent.Priority;
                dr[13] = campaignEvent.IsHTML;
                string attachments = string.Empty;
                foreach (string attachment in campaignEvent.Attachlist)
                {
                    attachments += attachment + ",";
                }
                dr[14] = attachments.Trim(',');
                dr[15] = campaignEvent.McWebHost;
                dr.EndEdit();
                dt.AcceptChanges();
                return UpdateEvents(dt);
            }
            return "not found";
        }

        /// <summary>
        /// The event name comes first, then the campaign.
        /// </summary>
        public static string DeleteEvent(string eventName,string campaignName)
        {
            DataTable dt = getCampaignEvents(campaignName);
            DataRow dr = dt.Rows.Find(eventName);
            if (dr != null)
            {
                dt.Rows.Remove(dr);
                dt.AcceptChanges();
                return UpdateEvents(dt);
            }
            return "not found";
        }

        /// <summary>
        /// FileMode.Create truncates, so the file is replaced with exactly the rows in the table,
        /// and the table name chooses the file. Returns "ok" or the exception message.
        /// </summary>
        public static string UpdateEvents(DataTable eventTable)
        {
            string dir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns";
            if (!Directory.Exists(dir))
            {
                Directory.CreateDirectory(dir);
            }
            string campaignFile = dir + "\\" + eventTable.TableName + ".mcc";
            try
            {
                FileStream fs = new FileStream(campaignFile, FileMode.Create, FileAccess.Write);
                StreamWriter writer = new StreamWriter(fs);
                foreach (DataRow row in eventTable.Rows)
                {
                    string line = "";
                    for (int i = 0; i < eventTable.Columns.Count; i++)
                    {
                        line = line + row[i].ToString() + "~";
                    }
                    writer.WriteLine(line);
                }
                writer.Close();
                return "ok";
            }
            catch (Exception ex)
            {
                return ex.Message;
            }
        }

        /// <summary>
        /// The new name must not belong to another event in the same campaign, or the unique key
        /// rejects the edit with an exception. Nothing is written when the old name is not found.
        /// </summary>
        public static void RenameEvent(string campaign , string eventName, string newName)
        {
            DataTable dt = getCampaignEvents(campaign);
            DataRow dr = dt.Rows.Find(eventName);
            if (dr != null)
            {
                dr.BeginEdit();
                dr[0] = newName;
                dr.EndEdit();
                dt.AcceptChanges();
                UpdateEvents(dt);
            }
        }

        /// <summary>
        /// Every .mcc file is read directly rather than through getCampaignEvents. Each line needs
        /// at least 16 '~' parts with valid numbers and booleans, and one bad line throws out of
        /// the whole listing.
        /// </summary>
        public static List<Campaign> Campaigns()
        {
            List<Campaign> campaigns = new List<Campaign>();
            string folder = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns";
            if (Directory.Exists(folder))
            {
                // EventsLog.txt shares this folder but does not match the *.mcc filter.
                string[] campaignFiles = Directory.GetFiles(folder, "*.mcc", SearchOption.TopDirectoryOnly);
                foreach (string campaignFile in campaignFiles)
                {
                    Campaign campaign = new Campaign();
                    campaign.CampaignName = Path.GetFileNameWithoutExtension(campaignFile);
                    campaign.Events = new List<CampaignEvent>();
                    StreamReader reader = new StreamReader(campaignFile);
                    while (reader.Peek() >= 0)
                    {
                        string[] fields = reader.ReadLine().Split('~');
                        CampaignEvent campaignEvent = new CampaignEvent();
                        campaignEvent.CampaignName = campaign.CampaignName;
                        campaignEvent.EventName = fields[0];
                        campaignEvent.EmailFile = fields[1];
                        campaignEvent.MailList = fields[2];
                        campaignEvent.LaunchDate = fields[3];
                        campaignEvent.LaunchTime = fields[4];
                        campaignEvent.Status = fields[5];
                        campaignEvent.mode = fields[6];
                        campaignEvent.MailServer = iVesSettings.getMailServer(int.Parse(fields[7]));
                        campaignEvent.SenderName = fields[8];
                        campaignEvent.Subject = fields[9];
                        campaignEvent.MailID = fields[10];
                        campaignEvent.ListSource = int.Parse(fields[11]);
                        campaignEvent.Priority = int.Parse(fields[12]);
                        campaignEvent.IsHTML = bool.Parse(fields[13]);
                        campaignEvent.Attachlist = fields[14].Split(',');
                        campaignEvent.McWebHost = fields[15];
                        campaign.Events.Add(campaignEvent);
                    }
                    campaigns.Add(campaign);
                    reader.Close();
                }
            }
            return campaigns;
        }

        /// <summary>
        /// Loads the append-only event log into seven text columns. A line with more than seven
        /// parts throws inside the try, so reading stops there and the earlier rows are returned.
        /// </summary>
        public static DataTable ReadEventLog()
        {
            DataTable eventLog = new DataTable();
            eventLog.TableName = "EventLog";
            string[] cols = { "Campaign", 
                              "Events", 
                              "Time", 
                              "Status", 
                              "Count", 
                              "Mode",
                              "Send Ratio"};
            foreach (string column in cols)
            {
                eventLog.Columns.Add(column);
            }
            string logFile = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns\\EventsLog.txt";
            try
            {
                StreamReader reader = new StreamReader(logFile);
                while (reader.Peek() >= 0)
                {
                    string[] data = reader.ReadLine().Split('~');
                    DataRow newRow = eventLog.NewRow();
                    newRow.BeginEdit();
                    for (int i = 0; i < data.Length; i++)
                    {
                        newRow[i] = data[i];
                    }
                    newRow.EndEdit();
                    eventLog.Rows.Add(newRow);
                }
                reader.Close();
                eventLog.GetChanges();
            }
            catch (Exception)
            {
            }
            return eventLog;
        }

        public static string DeleteEventLog()
        {
             string logFile = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns\\EventsLog.txt";
             try
             {
                 if (File.Exists(logFile))
                 {
                     File.Delete(logFile);
                 }
             }
             catch (Exception ex)
             {
                 return ex.Message;
             }
             return "ok";
        }

        /// <summary>
        /// Appends one line to EventsLog.txt, creating the folder first. An empty string writes
        /// nothing and returns "nothing".
        /// </summary>
        public static string EventsLog(string txt)
        {
            if (txt.Length > 0)
            {
                string folder = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns";
                if (!Directory.Exists(folder))
                {
                    Directory.CreateDirectory(folder);
                }
                string file = folder + "\\EventsLog.txt";
                try
                {
                    FileStream fs = new FileStream(file, FileMode.Append, FileAccess.Write);
                    StreamWriter writer = new StreamWriter(fs);
                    writer.WriteLine(txt);
                    writer.Close();
                    return "ok";
                }
                catch (Exception ex)
                {
                    return ex.Message;
                }
            }
            else
            {
                return "nothing";
            }
        }

        /// <summary>
        /// Appends one send-history line, "user~mailID~subject~count~time~", to Campaigns.ini. The
        /// time is formatted with the current culture, and write errors are ignored.
        /// </summary>
        public static void CampaignUpdate(string username,string mailID,string subject,int count)
        {
            string folder = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer";
            if (!Directory.Exists(folder))
            {
                Directory.CreateDirectory(folder);
            }
            try
            {
                string file = folder + "\\Campaigns.ini";
                FileStream fs = new FileStream(file, FileMode.Append, FileAccess.Write);
                StreamWriter writer = new StreamWriter(fs);
                string txt = username + '~' + mailID + '~' + subject + '~' + count + '~' + DateTime.Now +'~';
                writer.WriteLine(txt);
                writer.Close();
            }
            catch (Exception)
            {
                
            }
        }
    }

    /// <summary>
    /// Code is the placeholder token in mail bodies, and Text is what replaces it.
    /// </summary>
    public class MailTextField
    {
         public string Code;
         public string Text;
     }
}
