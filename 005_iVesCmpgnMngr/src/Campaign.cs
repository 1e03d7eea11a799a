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
        public Campaign(string CmpgnName)
        {
            DataTable dt = CampaignMethod.getCampaignEvents(CmpgnName);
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
        public CampaignEvent(string cmpname , string evnt)
        {
             DataTable dt = CampaignMethod.getCampaignEvents(cmpname);
             CampaignName = dt.TableName;
             DataRow drEvnt = dt.Rows.Find(evnt);
             if (drEvnt != null)
             {
                 EventName = drEvnt[0].ToString();
                 EmailFile = drEvnt[1].ToString();
                 MailList = drEvnt[2].ToString();
                 LaunchDate = drEvnt[3].ToString();
                 LaunchTime = drEvnt[4].ToString();
                 Status = drEvnt[5].ToString();
                 mode = drEvnt[6].ToString();
                 MailServer = iVesSettings.getMailServer(int.Parse(drEvnt[7].ToString()));
                 SenderName = drEvnt[8].ToString();
                 Subject = drEvnt[9].ToString();
                 MailID = drEvnt[10].ToString();
                 // TryParse leaves 0 or false when the stored text does not parse, instead of
                 // throwing.
                 int.TryParse(drEvnt[11].ToString(), out ListSource);
                 int.TryParse(drEvnt[12].ToString(), out Priority);
                 bool.TryParse(drEvnt[13].ToString(), out IsHTML);
                 Attachlist = drEvnt[14].ToString().Split(',');
                 McWebHost = drEvnt[15].ToString();
                }
          }
    }

    /// <summary>
    /// Events are stored one per line as 16 values, each followed by '~'. No value may contain '~'
    /// or a line break, or the columns shift on read.
    /// </summary>
    public class CampaignMethod
    {
        public static DataTable getCampaignEvents(string CmpnName)
        {
            DataTable cEvents = new DataTable();
            cEvents.TableName = CmpnName;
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
            foreach (string colm in cols)
            {
                cEvents.Columns.Add(colm);
            }
            // Only column 0 is filled, so Event is the key. Rows.Find searches by event name, and
            // a second row with the same name makes Rows.Add throw a ConstraintException.
            DataColumn[] keyCols = new DataColumn[15];
            keyCols[0] = cEvents.Columns[0];
            cEvents.PrimaryKey = keyCols;

            string Mfile = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns\\" + CmpnName + ".mcc";
            // A campaign without a file yet gives an empty table. An unreadable file, a malformed
            // line or a duplicate event name throws, so that no caller rewrites the file from a
            // partial table.
            try
            {
                using (StreamReader rdr = new StreamReader(Mfile))
                {
                    while (rdr.Peek() >= 0)
                    {
                        string[] data = rdr.ReadLine().Split('~');
                        DataRow newRow = cEvents.NewRow();
                        newRow.BeginEdit();
                        // Every line ends with '~', so Split yields one empty trailing part. The 16
                        // values plus the trailer give 17 parts, and the last one is skipped.
                        for (int i = 0; i < data.Length - 1; i++)
                        {
                            newRow[i] = data[i];
                        }
                        newRow.EndEdit();
                        cEvents.Rows.Add(newRow);
                    }
                }
                cEvents.AcceptChanges();
            }
            catch (FileNotFoundException)
            {
            }
            catch (DirectoryNotFoundException)
            {
            }
            return cEvents;
        }

        /// <summary>
        /// The table is reloaded from disk, the row is appended and the whole file is rewritten. An
        /// event name already in the campaign throws out of this method, and MailServer and
        /// Attachlist must not be null.
        /// </summary>
        public static string AddNewEvent(CampaignEvent cmpe)
        {
            DataTable dt = getCampaignEvents(cmpe.CampaignName);
            DataRow dr = dt.NewRow();
            dr.BeginEdit();
            dr[0] = cmpe.EventName;
            dr[1] = cmpe.EmailFile;
            dr[2] = cmpe.MailList;
            dr[3] = cmpe.LaunchDate;
            dr[4] = cmpe.LaunchTime;
            dr[5] = cmpe.Status;
            dr[6] = cmpe.mode;
            dr[7] = cmpe.MailServer.ID;
            dr[8] = cmpe.SenderName;
            dr[9] = cmpe.Subject;
            dr[10] = cmpe.MailID;
            dr[11] = cmpe.ListSource;
            dr[12] = cmpe.Priority;
            dr[13] = cmpe.IsHTML;
            string attchm = string.Empty;
            foreach (string attch in cmpe.Attachlist)
            {
                attchm += attch + ",";
            }
            // Attachments are joined with commas, so {"a.pdf","b.doc"} gives "a.pdf,b.doc" and
            // names must not contain ','. Trim also drops the commas left by empty first or last
            // entries.
            dr[14] = attchm.Trim(',');
            dr[15] = cmpe.McWebHost;
            dr.EndEdit();
            dt.Rows.Add(dr);
            dt.AcceptChanges();
            return UpdateEvents(dt);
        }

        /// <summary>
        /// Rows are matched on EventName, so this method cannot rename an event; RenameEvent does
        /// that. When the event is absent it returns "not found" without writing.
        /// </summary>
        public static string UpdateEvent(CampaignEvent cmpe)
        {
            DataTable dt = getCampaignEvents(cmpe.CampaignName);
            DataRow dr = dt.Rows.Find(cmpe.EventName);
            if (dr != null)
            {
                dr.BeginEdit();
                dr[0] = cmpe.EventName;
                dr[1] = cmpe.EmailFile;
                dr[2] = cmpe.MailList;
                dr[3] = cmpe.LaunchDate;
                dr[4] = cmpe.LaunchTime;
                dr[5] = cmpe.Status;
                dr[6] = cmpe.mode;
                dr[7] = cmpe.MailServer.ID;
                dr[8] = cmpe.SenderName;
                dr[9] = cmpe.Subject;
                dr[10] = cmpe.MailID;
                dr[11] = cmpe.ListSource;
                dr[12] = cmpe.Priority;
                dr[13] = cmpe.IsHTML;
                string attchm = string.Empty;
                foreach (string attch in cmpe.Attachlist)
                {
                    attchm += attch + ",";
                }
                dr[14] = attchm.Trim(',');
                dr[15] = cmpe.McWebHost;
                dr.EndEdit();
                dt.AcceptChanges();
                return UpdateEvents(dt);
            }
            return "not found";
        }

        /// <summary>
        /// The event name comes first, then the campaign.
        /// </summary>
        public static string DeleteEvent(string cmpe,string cmpgn)
        {
            DataTable dt = getCampaignEvents(cmpgn);
            DataRow dr = dt.Rows.Find(cmpe);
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
        public static string UpdateEvents(DataTable EventDT)
        {
            string dir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns";
            if (!Directory.Exists(dir))
            {
                Directory.CreateDirectory(dir);
            }
            string Mccfile = dir + "\\" + EventDT.TableName + ".mcc";
            try
            {
                FileStream fs = new FileStream(Mccfile, FileMode.Create, FileAccess.Write);
                StreamWriter Wrtr = new StreamWriter(fs);
                foreach (DataRow row in EventDT.Rows)
                {
                    string line = "";
                    for (int i = 0; i < EventDT.Columns.Count; i++)
                    {
                        line = line + row[i].ToString() + "~";
                    }
                    Wrtr.WriteLine(line);
                }
                Wrtr.Close();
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
        public static void RenameEvent(string campaign , string evntname, string newname)
        {
            DataTable dt = getCampaignEvents(campaign);
            DataRow dr = dt.Rows.Find(evntname);
            if (dr != null)
            {
                dr.BeginEdit();
                dr[0] = newname;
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
            List<Campaign> events = new List<Campaign>();
            string lcn = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns";
            if (Directory.Exists(lcn))
            {
                // EventsLog.txt shares this folder but does not match the *.mcc filter.
                string[] mccs = Directory.GetFiles(lcn, "*.mcc", SearchOption.TopDirectoryOnly);
                foreach (string mcc in mccs)
                {
                    Campaign eventlist = new Campaign();
                    eventlist.CampaignName = Path.GetFileNameWithoutExtension(mcc);
                    eventlist.Events = new List<CampaignEvent>();
                    StreamReader strd = new StreamReader(mcc);
                    while (strd.Peek() >= 0)
                    {
                        string[] evnt = strd.ReadLine().Split('~');
                        CampaignEvent evnlst = new CampaignEvent();
                        evnlst.CampaignName = eventlist.CampaignName;
                        evnlst.EventName = evnt[0];
                        evnlst.EmailFile = evnt[1];
                        evnlst.MailList = evnt[2];
                        evnlst.LaunchDate = evnt[3];
                        evnlst.LaunchTime = evnt[4];
                        evnlst.Status = evnt[5];
                        evnlst.mode = evnt[6];
                        evnlst.MailServer = iVesSettings.getMailServer(int.Parse(evnt[7].ToString()));
                        evnlst.SenderName = evnt[8];
                        evnlst.Subject = evnt[9];
                        evnlst.MailID = evnt[10];
                        evnlst.ListSource = int.Parse(evnt[11]);
                        evnlst.Priority = int.Parse(evnt[12]);
                        evnlst.IsHTML = bool.Parse(evnt[13]);
                        evnlst.Attachlist = evnt[14].Split(',');
                        evnlst.McWebHost = evnt[15];
                        eventlist.Events.Add(evnlst);
                    }
                    events.Add(eventlist);
                    strd.Close();
                }
            }
            return events;
        }

        /// <summary>
        /// Loads the append-only event log into seven text columns. A line with more than seven
        /// parts throws inside the try, so reading stops there and the earlier rows are returned.
        /// </summary>
        public static DataTable ReadEventLog()
        {
            DataTable dtlog = new DataTable();
            dtlog.TableName = "EventLog";
            string[] cols = { "Campaign", 
                              "Events", 
                              "Time", 
                              "Status", 
                              "Count", 
                              "Mode",
                              "Send Ratio"};
            foreach (string colm in cols)
            {
                dtlog.Columns.Add(colm);
            }
            string Mfile = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns\\EventsLog.txt";
            try
            {
                StreamReader rdr = new StreamReader(Mfile);
                while (rdr.Peek() >= 0)
                {
                    string[] data = rdr.ReadLine().Split('~');
                    DataRow newRow = dtlog.NewRow();
                    newRow.BeginEdit();
                    for (int i = 0; i < data.Length; i++)
                    {
                        newRow[i] = data[i];
                    }
                    newRow.EndEdit();
                    dtlog.Rows.Add(newRow);
                }
                rdr.Close();
                dtlog.GetChanges();
            }
            catch (Exception)
            {
            }
            return dtlog;
        }

        public static string DeleteEventLog()
        {
             string Mfile = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns\\EventsLog.txt";
             try
             {
                 if (File.Exists(Mfile))
                 {
                     File.Delete(Mfile);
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
                string lcn = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer\\Campaigns";
                if (!Directory.Exists(lcn))
                {
                    Directory.CreateDirectory(lcn);
                }
                string file = lcn + "\\EventsLog.txt";
                try
                {
                    FileStream fs = new FileStream(file, FileMode.Append, FileAccess.Write);
                    StreamWriter Wrtr = new StreamWriter(fs);
                    Wrtr.WriteLine(txt);
                    Wrtr.Close();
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
            string lcn = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\CaldarelMailer";
            if (!Directory.Exists(lcn))
            {
                Directory.CreateDirectory(lcn);
            }
            try
            {
                string file = lcn + "\\Campaigns.ini";
                FileStream fs = new FileStream(file, FileMode.Append, FileAccess.Write);
                StreamWriter Wrtr = new StreamWriter(fs);
                string txt = username + '~' + mailID + '~' + subject + '~' + count + '~' + DateTime.Now +'~';
                Wrtr.WriteLine(txt);
                Wrtr.Close();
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
