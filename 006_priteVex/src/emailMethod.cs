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
        private string befilename = @"data\filteredMail.bmf";

        public DataTable GetMailListFile(string filename)
        {
            DataTable dtbl = new DataTable();

            string extension = Path.GetExtension(filename);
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

        public System.Data.DataTable LoadRaw(string filename)
        {
            System.Data.DataTable dtbl = new System.Data.DataTable();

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
                                string[] ema = fields[i].Split('@');
                                DataRow dr = dtbl.NewRow();
                                dr.BeginEdit();

                                dr[0] = ema[0];
                                dr[1] = fields[i];
                                dr[2] = "ok";
                                dr[3] = DateTime.Today;

                                dr.EndEdit();
                                dtbl.Rows.Add(dr);
                            }
                        }
                    }
                }
                dtbl.AcceptChanges();
                sr.Close();

            }
            catch (Exception Ex)
            {
                MessageBox.Show("The file could not be read!\n" + Ex.Message);
            }
            return dtbl;
        }

        public System.Data.DataTable LoadBmc(string filename)
        {
            System.Data.DataTable dtbl = new System.Data.DataTable();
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
                    string[] rows = line.Split('~');
                    if (rows.Length < 4)
                    {
                        continue;
                    }
                    rows[1] = rows[1].Trim();

                    if ( IsValidEmail(rows[1]) && !isBadEmail(rows[1]) && !EmailExist(rows[1], dtbl) )
                    {
                        DataRow dr = dtbl.NewRow();
                        dr.BeginEdit();

                        dr[0] = rows[0];
                        dr[1] = rows[1];
                        dr[2] = rows[2];
                        dr[3] = rows[3];

                        dr.EndEdit();
                        dtbl.Rows.Add(dr);
                    }
                }
                dtbl.AcceptChanges();
                sr.Close();

            }
            catch (Exception Ex)
            {
                MessageBox.Show(Ex.Message);
            }
            return dtbl;
        }

        public bool IsValidEmail(string strIn)
        {
            string pattern = @"^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$";
            return Regex.IsMatch(strIn, pattern);
        }

        public bool isBadEmail(string emal)
        {
            List<string> bemails = this.getBadEmail();
            for (int i = 0; i < bemails.Count; i++)
            {
                if (emal == bemails[i] )
                {
                    return true;
                }
            }
            return false;
        }

        public List<string> getBadEmail()
        {
            return getBadEmailFile(befilename);
        }

        public List<string> getBadEmailFile(string filename)
        {
            List<string> emails = new List<string>();
            try
            {
                StreamReader sr = new StreamReader(filename);
                while (sr.Peek() >= 0)
                {
                    string email = sr.ReadLine().Trim();
                    emails.Add(email);
                }
                sr.Close();
            }
            catch (Exception Ex)
            {
                MessageBox.Show(Ex.Message);
            }

            return emails;
        }

        public bool EmailExist(string eml, DataTable dtbl)
        {
            bool stus = false;
            foreach (DataRow dr in dtbl.Rows)
            {
                if (dr[1].ToString() == eml)
                {
                    stus = true;
                    break;
                }
            }
            return stus;
        }

    }
}
