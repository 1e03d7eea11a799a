/*
 * Turns a semicolon-separated mail list into Contact records and tallies the outcome in a
 * MailStatus. LoadMailistFromString splits the text, handles both "Name <address>" and
 * bare-address entries, checks each address with IsValidEmail and returns a ContactList holding
 * the contacts and counters; only Total, Added and Invalid are set here.
 */
namespace ClientsList
{
    using System;
    using System.Collections.Generic;
    using System.Linq;

    public class MailSenderList
    {
        public ContactList LoadMailistFromString(string maillist)
        {
            ContactList MailList = new ContactList();
            string mlist = maillist;
            string[] arrmlist = mlist.Split(';');
            MailList.mailStatus.Total = arrmlist.Length - 1;
            for (int k = 0; k < arrmlist.Length; k++)
            {
                if (arrmlist[k].Contains("<"))
                {
                    string clean = arrmlist[k].Replace(">", "");
                    string[] subhead = clean.Split('<');
                    subhead[1] = subhead[1].Trim();
                    if (IsValidEmail(subhead[1]))
                    {
                        Contact Client = new Contact();
                        Client.Name = subhead[0];
                        Client.Email = subhead[1];
                        Client.Status = "ok";
                        MailList.Contacts.Add(Client);
                        MailList.mailStatus.Added += 1;
                    }
                    else
                    {
                        // Only bracketed entries that fail validation are counted as Invalid;
                        // failing bare entries, including empty pieces, are skipped uncounted.
                        MailList.mailStatus.Invalid++;
                    }
                }
                else
                {
                    arrmlist[k] = arrmlist[k].Trim();
                    if (IsValidEmail(arrmlist[k]))
                    {
                        Contact Client = new Contact();
                        string[] clean = arrmlist[k].Split('@');
                        Client.Name = clean[0];
                        Client.Email = arrmlist[k];
                        Client.Status = "ok";
                        MailList.Contacts.Add(Client);
                        MailList.mailStatus.Added += 1;
                    }
                }
            }
            return MailList;
        }

        public bool IsValidEmail(string strIn)
        {
            // Takes word characters, hyphens and dots before "@", then dotted domain labels or a
            // bracketed IPv4 prefix, ending in 2-4 letters or 1-3 digits.
            return System.Text.RegularExpressions.Regex.IsMatch(strIn, @"^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$");
        }        
    }

    public class ContactList
    {
        public List<Contact> Contacts;
        public MailStatus mailStatus;
        public ContactList()
        {
            this.Contacts = new List<Contact>();
            this.mailStatus = new MailStatus();
        }
    }

    public class Contact
    {
        public string Name = "";
        public string Email = "";
        public string Status = "";
    }

    public class MailStatus
    {
        public int Invalid;
        public int Repeat;
        public int Added;
        public int Blocklist;
        public int Total;
        public int files;
        public int cfile;
        public double current;
        public string Message = "";
    }
}
