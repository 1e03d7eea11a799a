/*
 * Parses a semicolon-separated address string into a ContactList. Each entry that passes a
 * regular-expression email check becomes a Contact, and the list's MailStatus counts the results.
 * Entries in "Name <email>" form keep the text before "<" as the name; bare addresses use the part
 * before "@".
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
            ContactList mailList = new ContactList();
            string[] entries = maillist.Split(';');
            mailList.mailStatus.Total = entries.Length - 1;
            for (int k = 0; k < entries.Length; k++)
            {
                if (entries[k].Contains("<"))
                {
                    string clean = entries[k].Replace(">", "");
                    string[] nameAndEmail = clean.Split('<');
                    nameAndEmail[1] = nameAndEmail[1].Trim();
                    if (IsValidEmail(nameAndEmail[1]))
                    {
                        Contact contact = new Contact();
                        contact.Name = nameAndEmail[0];
                        contact.Email = nameAndEmail[1];
                        contact.Status = "ok";
                        mailList.Contacts.Add(contact);
                        mailList.mailStatus.Added += 1;
                    }
                    else
                    {
                        // Only bracketed entries count as Invalid; a bare entry that fails the
                        // check, such as the empty piece after a trailing semicolon, is skipped
                        // without being counted.
                        mailList.mailStatus.Invalid++;
                    }
                }
                else
                {
                    entries[k] = entries[k].Trim();
                    if (IsValidEmail(entries[k]))
                    {
                        Contact contact = new Contact();
                        string[] emailParts = entries[k].Split('@');
                        contact.Name = emailParts[0];
                        contact.Email = entries[k];
                        contact.Status = "ok";
                        mailList.Contacts.Add(contact);
                        mailList.mailStatus.Added += 1;
                    }
                }
            }
            return mailList;
        }

        public bool IsValidEmail(string strIn)
        {
            // Accepts word characters, dots and hyphens before "@", then dotted labels or a
            // bracketed three-octet prefix, ending in 2–4 letters or 1–3 digits and an optional
            // "]".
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

    /// <summary>
    /// Of these counters, MailSenderList sets only Invalid, Added and Total.
    /// </summary>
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
