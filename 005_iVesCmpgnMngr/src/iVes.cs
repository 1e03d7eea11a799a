using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;

namespace iVesCmpgnMngr
{
    public class iVes
    {
        /// <summary>
        /// Loads placeholder pairs, one "Code~Text" per line. A default file is written first when
        /// none exists.
        /// </summary>
        public static List<MailTextField> GetTextField() 
        {
            List<MailTextField> txtfield = new List<MailTextField>();
            string cnfgfile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\caldaRel\\caldaRelMailer\\TextField.ini";
            if (!File.Exists(cnfgfile))
            {
                CreateNewTextField();
            }
            foreach (string myLine in File.ReadAllLines(cnfgfile))
            {
                string[] myLn = myLine.Split('~');
                // A line without '~' is the rest of the text before it, which held a line break.
                if (myLn.Length < 2)
                {
                    if (txtfield.Count > 0)
                    {
                        txtfield[txtfield.Count - 1].Text += Environment.NewLine + myLine;
                    }
                    continue;
                }
                MailTextField txtf = new MailTextField();
                txtf.Code = myLn[0];
                // Only the part up to the next '~' is kept, so text must not contain '~'. For
                // example, "{Send_Name}~" gives Code "{Send_Name}" and Text "".
                txtf.Text = myLn[1];
                txtfield.Add(txtf);
            }
            return txtfield;
        }
        /// <summary>
        /// Overwrites TextField.ini so that every placeholder maps to empty text.
        /// </summary>
        public static void CreateNewTextField()
        {
            string[] fields = 
            {
              "{Send_Name}~", 
              "{Send_Email}~", 
              "{Send_CompanyName}~" , 
              "{Send_CompanyDescription}~" , 
              "{Send_Fax}~" , 
              "{Send_Phone}~" , 
              "{Send_Website}~" , 
              "{Send_Address}~" , 
              "{Send_Zip}~" , 
              "{Send_City/State}~" ,
              "{Unsubscribe}~"
            };
            String TextFieldpath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\caldaRel\\caldaRelMailer";
            if (!Directory.Exists(TextFieldpath))
            {
                Directory.CreateDirectory(TextFieldpath);
            }
            try
            {
                StreamWriter wrtr = File.CreateText(TextFieldpath + "\\TextField.ini");
                foreach (string fld in fields)
                {
                    wrtr.WriteLine(fld);
                }
                wrtr.Close();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        public static string UpdateTextField(List<MailTextField> txtflds)
        {
            string cnfgfile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\caldaRel\\caldaRelMailer\\TextField.ini";
            try
            {
                StreamWriter wrtr = File.CreateText(cnfgfile);
                foreach (MailTextField mailtext in txtflds)
                {
                    wrtr.WriteLine(mailtext.Code + "~" + mailtext.Text);
                }
                wrtr.Close();
               return "ok";
            }
            catch (Exception ex)
            {
               return ex.Message;
            }
        }
        /// <summary>
        /// The file is read on every call. Replacement is case-sensitive and runs in file order,
        /// and an empty Text removes its placeholder from the body.
        /// </summary>
        public static string SetMailTextField(string mailbody)
        {
            List<MailTextField> txtflds = GetTextField();
            string txt = mailbody;
            foreach (MailTextField txtfld in txtflds)
            {
                txt = txt.Replace(txtfld.Code, txtfld.Text);
            }
            return txt;
        }
        public static string BuildEmail(string emltxt)
        {
            // This path is relative to the working directory.
            string ftr = File.ReadAllText("data\\footer.htm");//get footer from our file
            int bodyen = emltxt.IndexOf("</body>");
            string bdy = emltxt;
            // The footer goes before the first lowercase "</body>". If that tag is missing or at
            // index 0, the footer is appended instead.
            if (bodyen > 0)
            {
                bdy = emltxt.Insert(bodyen, ftr);
            }
            else
            {
                bdy = emltxt + ftr;
            }
            // Placeholders are filled after the footer is added, so tokens inside the footer, such
            // as {Unsubscribe}, are filled too.
            emltxt = SetMailTextField(bdy);
            return emltxt;
        }
    }
}
