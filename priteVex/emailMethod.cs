/*
 * Loads a mailing list file into a DataTable with Name, Email, Status and Date columns, choosing a
 * parser by file extension. Both parsers pass each candidate address through the same checks in
 * order: a regex format test, an exact match against a list of filtered addresses read from disk,
 * and a scan of rows already added so duplicates are dropped. The filtered list is reread from its
 * file for every address that passes the format test. Read errors are shown in a message box, and
 * whatever rows were loaded before the error are still returned.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.IO;
using System.Windows.Forms;
using System.Text.RegularExpressions;

namespace priteVex
{
    class EmailMethod
    {
        /// <summary>
        /// Relative path, so it resolves against the process's current working directory, not the
        /// executable's folder.
        /// </summary>
        private string badEmailFileName = @"data\filteredMail.bmf";

        public DataTable GetMailListFile(string filename)
        {
            DataTable dtbl = new DataTable();

            string extension = Path.GetExtension(filename);
            // Lower-casing lets ".TXT" match; any other extension, or none, falls through and
            // returns an empty table with no columns. ".txt" files use the same tilde-separated
            // parser as ".bmc".
            switch (extension.ToLower())
            {
                case ".raw":
                    dtbl = this.LoadRaw(filename);
                    break;
                case ".bmc":
                    dtbl = this.LoadBmc(filename);
                    break;
                case ".txt":
                    dtbl = this.LoadBmc(filename);
                    break;
            }
            return dtbl;
        }

        /// <summary>
        /// Each line may hold several addresses separated by semicolons, each written either as
        /// "Name &lt;address&gt;" or as a bare address.
        /// </summary>
        public DataTable LoadRaw(string filename)
        {
            DataTable dtbl = new DataTable();

            dtbl.TableName = "MailingList";
            string[] columnNames = "Name~Email~Status~Date".Split('~');
            foreach (string col in columnNames) dtbl.Columns.Add(col);

            StreamReader sr;
            try
            {
                sr = new StreamReader(filename);
                while (sr.Peek() >= 0)
                {
                    string emailRow = sr.ReadLine();

                    //Multiple email in single row:
                    string[] fields = emailRow.Split(';');
                    for (int i = 0; i < fields.Length; i++)
                    {
                        //If matches the need Format:
                        if (fields[i].Contains('<'))
                        {
                            string[] email = fields[i].Replace(">", "").Split('<');
                            email[1] = email[1].Trim();

                            if (this.IsValidEmail(email[1])  && !isBadEmail(email[1]) && !this.EmailExist(email[1], dtbl) )
                            {
                                DataRow dr = dtbl.NewRow();
                                dr.BeginEdit();

                                dr[0] = email[0];
                                dr[1] = email[1];
                                // Entries with a display name get status "---", while bare
                                // addresses below get "ok".
                                dr[2] = "---";
                                dr[3] = DateTime.Today;

                                dr.EndEdit();
                                dtbl.Rows.Add(dr);
                            }
                        }
                        else
                        {
                            fields[i] = fields[i].Trim();
                            if (this.IsValidEmail(fields[i]) && !isBadEmail(fields[i]) && !EmailExist(fields[i], dtbl))
                            {
                                string[] nameAndHost = fields[i].Split('@');
                                DataRow dr = dtbl.NewRow();
                                dr.BeginEdit();

                                dr[0] = nameAndHost[0];
                                dr[1] = fields[i];
                                dr[2] = "ok";
                                dr[3] = DateTime.Today;

                                dr.EndEdit();
                                dtbl.Rows.Add(dr);
                            }
                        }
                    }
                }
                // Marks every added row as unchanged, so the returned table reports no pending
                // changes.
                dtbl.AcceptChanges();
                sr.Close();

            }
            catch (Exception ex)
            {
                MessageBox.Show("The file could not be read!\n" + ex.Message);
            }
            return dtbl;
        }

        /// <summary>
        /// Expects one Name~Email~Status~Date record per line; only the email field is trimmed and
        /// validated, while the status and date are copied as text.
        /// </summary>
        public DataTable LoadBmc(string filename)
        {
            DataTable dtbl = new DataTable();
            dtbl.TableName = "MailingList";
            string[] columnNames = "Name~Email~Status~Date".Split('~');
            foreach (string col in columnNames) dtbl.Columns.Add(col);

            StreamReader sr;
            try
            {
                sr = new StreamReader(filename);
                while (sr.Peek() >= 0)
                {
                    string line = sr.ReadLine();
                    if (line == null)
                    {
                        break;
                    }
                    string[] fields = line.Split('~');
                    // Lines with fewer than four fields are skipped; fields past the fourth are
                    // ignored.
                    if (fields.Length < 4)
                    {
                        continue;
                    }
                    fields[1] = fields[1].Trim();

                    if ( IsValidEmail(fields[1]) && !isBadEmail(fields[1]) && !EmailExist(fields[1], dtbl) )
                    {
                        DataRow dr = dtbl.NewRow();
                        dr.BeginEdit();

                        dr[0] = fields[0];
                        dr[1] = fields[1];
                        dr[2] = fields[2];
                        dr[3] = fields[3];

                        dr.EndEdit();
                        dtbl.Rows.Add(dr);
                    }
                }
                dtbl.AcceptChanges();
                sr.Close();

            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
            return dtbl;
        }

        public bool IsValidEmail(string strIn)
        {
            string pattern = @"^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$";
            return Regex.IsMatch(strIn, pattern);
        }

        public bool isBadEmail(string email)
        {
            List<string> badEmails = this.getBadEmail();
            for (int i = 0; i < badEmails.Count; i++)
            {
                if (email == badEmails[i] )
                {
                    return true;
                }
            }
            return false;
        }

        public List<string> getBadEmail()
        {
            return getBadEmailFile(badEmailFileName);
        }

        /// <summary>
        /// If the file cannot be read, a message box is shown and an empty list returned, so no
        /// address counts as filtered; because isBadEmail reloads per address, the message repeats
        /// for each one.
        /// </summary>
        public List<string> getBadEmailFile(string filename)
        {
            List<string> emails = new List<string>();
            try
            {
                StreamReader sr = new StreamReader(filename);
                while (sr.Peek() >= 0)
                {
                    // Entries are trimmed so trailing spaces in the file don't prevent a match.
                    string email = sr.ReadLine().Trim();
                    emails.Add(email);
                }
                sr.Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

            return emails;
        }

        /// <summary>
        /// Linear, case-sensitive scan of the Email column, so each insert costs time proportional
        /// to the rows already loaded.
        /// </summary>
        public bool EmailExist(string email, DataTable dtbl)
        {
            bool exists = false;
            foreach (DataRow dr in dtbl.Rows)
            {
                if (dr[1].ToString() == email)
                {
                    exists = true;
                    break;
                }
            }
            return exists;
        }

    }
}
