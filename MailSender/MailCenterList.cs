/*
 * Builds a four-column DataTable of mail recipients from a text file in which addresses are
 * separated by semicolons, either bare or written as a name followed by an address in angle
 * brackets. GetRawList parses each entry and keeps only addresses that pass the regex check in
 * isValidEmail. It also drops addresses already in the table (EmailExist) and those listed in the
 * filter file read by getBadEmail. Dispose does no cleanup of its own.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Text.RegularExpressions;
using System.IO;
using System.Collections.Generic;

namespace MailSender
{
    public class MailCenterList: IDisposable
    {
        public MailCenterList()
        {
        }

        /// <summary>
        /// It returns a mailing list for sending out emails
        /// </summary>
        /// <param name="fname">file name</param>
        /// <returns>mailing list</returns>
        public DataTable GetRawList(string fname)
        {
            // Columns are filled by index below: 0 Name, 1 Email, 2 Status, 3 Date; reordering
            // them breaks those assignments and EmailExist, which reads column 1.
            var mailList = new DataTable();
            mailList.TableName = "MailingList";
            mailList.Columns.Add("Name");
            mailList.Columns.Add("Email");
            mailList.Columns.Add("Status");
            mailList.Columns.Add("Date");
            try
            {
                string line, entry;
                string[] entries;
                string[] nameParts;
                DataRow dr;
                using (var reader = new StreamReader(fname))
                {
                    // Peek returns -1 at end of file, so the loop reads every line including the
                    // last one without a trailing newline.
                    while (reader.Peek() >= 0)
                    {
                        line = reader.ReadLine();
                        entries = line.Split(new char[] { ';' });
                        for (int i = 0; i < entries.Length; i++)
                        {
                            entry = entries[i];
                            if (entry.Contains("<"))
                            {
                                nameParts = entry.Trim('>').Split('<');
                                nameParts[1] = nameParts[1].Trim();
                                if (isValidEmail(nameParts[1]))
                                    if (!EmailExist(nameParts[1], mailList))
                                        if (!isBadEmail(nameParts[1]))
                                        {
                                            dr = mailList.NewRow();
                                            dr.BeginEdit();
                                            dr[0] = nameParts[0];
                                            dr[1] = nameParts[1];
                                            // Named entries get status "---" while bare addresses
                                            // below get "ok", so the status column records which
                                            // form the entry had.
                                            dr[2] = "---";
                                            dr[3] = DateTime.Today;
                                            dr.EndEdit();
                                            mailList.Rows.Add(dr);
                                        }
                            }
                            else
                            {
                                entry = entry.Trim();
                                if (isValidEmail(entry))
                                    if (!EmailExist(entry, mailList))
                                        if (!isBadEmail(entry))
                                        {
                                            var emailParts = entry.Split('@');
                                            dr = mailList.NewRow();
                                            dr.BeginEdit();
                                            dr[0] = emailParts[0];
                                            dr[1] = entry;
                                            dr[2] = "ok";
                                            dr[3] = DateTime.Today;
                                            dr.EndEdit();
                                            mailList.Rows.Add(dr);
                                        }

                            }
                        }
                    }
                    // Marks all added rows as unchanged; this is skipped if reading throws, but
                    // rows added before the error stay in the returned table.
                    mailList.AcceptChanges();
                }
            }
            catch (Exception e)
            {
                // Any read or parse error is shown in a message box and the table built so far is
                // still returned.
                System.Windows.Forms.MessageBox.Show(e.Message, "Mail List Loader", MessageBoxButtons.OK);
            }
            return mailList;
        }

        /// <summary>
        /// Validates email
        /// </summary>
        /// <param name="email">email address string</param>
        /// <returns>true if valid email address, otherwise returns false</returns>
        private bool isValidEmail(string email)
        {
            // Accepts a local part of word characters, hyphens and dots, then dotted domain labels
            // ending in 2 to 4 letters, or a bracketed numeric address ending in 1 to 3 digits and
            // an optional closing bracket.
            Regex rx = new Regex(@"^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$");
            return rx.IsMatch(email);
        }

        /// <summary>
        /// Check duplicate email address
        /// </summary>
        /// <param name="email">new email address for validate</param>
        /// <param name="mailList">mailing list</param>
        /// <returns>true if the email already existed in the mailing list</returns>

        private bool EmailExist(string email, DataTable mailList)
        {
            foreach (DataRow dr in mailList.Rows)
            {
                if (Equals(dr[1], email)) return true;
            }
            return false;
        }

        /// <summary>
        /// Reads filtered email file
        /// </summary>
        /// <returns>filtered emails</returns>
        private List<string> getBadEmail()
        {
            StreamReader reader;
            var badEmails = new List<string>();
            try
            {
                // The path is relative to the process working directory; if the file is missing
                // the exception is swallowed and the list is empty, so nothing is filtered.
                reader = new StreamReader(@"data\filteredMail.bmf");
                while (reader.Peek() >= 0)
                {
                    string line = reader.ReadLine();
                    badEmails.Add(line.Trim());
                }
                reader.Close();
            }
            catch (Exception) { }
            return badEmails;
        }

        /// <summary>
        /// Check spam email
        /// </summary>
        /// <param name="email">email address</param>
        /// <returns>true if the email is in the spam list</returns>
        private bool isBadEmail(string email)
        {
            // The filter file is read again on every call, once per candidate address.
            foreach (string badEmail in getBadEmail())
            {
                if (badEmail.ToLower() == email.ToLower()) return true;
            }
            return false;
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
