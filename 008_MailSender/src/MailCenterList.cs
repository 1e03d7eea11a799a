using System;
using System.Data;
using System.Windows.Forms;
using System.Text.RegularExpressions;
using System.IO;
using System.Collections.Generic;

namespace MailSender
{
    /// <summary>
    /// Builds the recipient table from a text file, dropping malformed, repeated and filtered
    /// addresses.
    /// </summary>
    public class MailCenterList: IDisposable
    { /// <summary>
      /// It's constructor
      /// </summary>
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
            // Rows are filled by column index, so Name, Email, Status, Date must keep this order.
            var mList = new DataTable();
            mList.TableName = "MailingList";
            mList.Columns.Add("Name");
            mList.Columns.Add("Email");
            mList.Columns.Add("Status");
            mList.Columns.Add("Date");
            try
            {
                string line, temp;
                string[] arr;
                string[] nameParts;
                DataRow dr;
                char[] cc;
                using (var readfile = new StreamReader(fname))
                {
                    while (readfile.Peek() >= 0)
                    {
                        line = readfile.ReadLine();
                        // One line may hold several entries separated by ';'.
                        arr = line.Split(new char[] { ';' });
                        for (int i = 0; i < arr.Length; i++)
                        {
                            temp = arr[i];
                            if (temp.Contains("<"))
                            {
                                cc = new char[] { '>' };
                                var cc1 = new char[] { '<' };
                                nameParts = temp.Trim(cc).Split(cc1);
                                nameParts[1] = nameParts[1].Trim();
                                // Checks run in order: format, already in the table, then the
                                // filtered list, which is reread from disk for each candidate.
                                if (isValidEmail(nameParts[1]))
                                    if (!EmailExist(nameParts[1], mList))
                                        if (!isBadEmail(nameParts[1]))
                                        {
                                            dr = mList.NewRow();
                                            dr.BeginEdit();
                                            dr[0] = nameParts[0];
                                            dr[1] = nameParts[1];
                                            dr[2] = "---";
                                            var t = DateTime.Today;
                                            dr[3] = t;
                                            dr.EndEdit();
                                            mList.Rows.Add(dr);
                                        }
                            }
                            else
                            {
                                temp = temp.Trim();
                                if (isValidEmail(temp))
                                    if (!EmailExist(temp, mList))
                                        if (!isBadEmail(temp))
                                        {
                                            cc = new char[] { '@' };
                                            var arrt = temp.Split(cc);
                                            dr = mList.NewRow();
                                            dr.BeginEdit();
                                            dr[0] = arrt[0];
                                            dr[1] = temp;
                                            dr[2] = "ok";
                                            var t = DateTime.Today;
                                            dr[3] = t;
                                            dr.EndEdit();
                                            mList.Rows.Add(dr);
                                        }

                            }
                        }
                    }
                    // Marks all added rows Unchanged, so later edits are tracked against the
                    // loaded list.
                    mList.AcceptChanges();
                }
            }
            catch (Exception e)
            {
                // Any failure, such as a missing file, is shown to the user and the rows loaded so
                // far are still returned.
                System.Windows.Forms.MessageBox.Show(e.Message, "Mail List Loader", MessageBoxButtons.OK);
            }
            return mList;
        }

        /// <summary>
        /// Validates email
        /// </summary>
        /// <param name="email">email address string</param>
        /// <returns>true if valid email address, otherwise returns false</returns>
        private bool isValidEmail(string email)
        {
            // Accepts word characters, '-' and '.' before '@', then a bracketed IPv4 prefix or
            // dotted labels, ending in 2–4 letters or 1–3 digits.
            Regex rx = new Regex(@"^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$");
            return rx.IsMatch(email);
        }

        /// <summary>
        /// Check duplicate email address
        /// </summary>
        /// <param name="eml">new email address for validate</param>
        /// <param name="mlist">mailing list</param>
        /// <returns>true if the email already existed in the mailing list</returns>

        private bool EmailExist(string eml, DataTable mlist)
        {
            foreach (DataRow dr in mlist.Rows)
            {
                if (Equals(dr[1], eml)) return true;
            }
            return false;
        }

        /// <summary>
        /// Reads filtered email file
        /// </summary>
        /// <returns>filtered emails</returns>
        private List<string> getBadEmail()
        {
            StreamReader read;
            var mlist = new List<string>();
            try
            {
                // Resolved against the current working directory; an unreadable file yields an
                // empty or partial list.
                read = new StreamReader(@"data\filteredMail.bmf");
                while (read.Peek() >= 0)
                {
                    string str = read.ReadLine();
                    mlist.Add(str.Trim());
                }
                read.Close();
            }
            catch (Exception) { }
            return mlist;
        }

        /// <summary>
        /// Check spam email
        /// </summary>
        /// <param name="emal">email address</param>
        /// <returns>true if the email is in the spam list</returns>
        private bool isBadEmail(string emal)
        {
            foreach (string e in getBadEmail())
            {
                if (e.ToLower() == emal.ToLower()) return true;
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
