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
            List<MailTextField> textFields = new List<MailTextField>();
            string configFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\caldaRel\\caldaRelMailer\\TextField.ini";
            if (!File.Exists(configFile))
            {
                CreateNewTextField();
            }
            foreach (string line in File.ReadAllLines(configFile))
            {
                string[] parts = line.Split('~');
                // A line without '~' is the rest of the text before it, which held a line break.
                if (parts.Length < 2)
                {
                    if (textFields.Count > 0)
                    {
                        textFields[textFields.Count - 1].Text += Environment.NewLine + line;
                    }
                    continue;
                }
                MailTextField textField = new MailTextField();
                textField.Code = parts[0];
                // Only the part up to the next '~' is kept, so text must not contain '~'. For
                // example, "{Send_Name}~" gives Code "{Send_Name}" and Text "".
                textField.Text = parts[1];
                textFields.Add(textField);
            }
            return textFields;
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
            String settingsFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\caldaRel\\caldaRelMailer";
            if (!Directory.Exists(settingsFolder))
            {
                Directory.CreateDirectory(settingsFolder);
            }
            StreamWriter writer = File.CreateText(settingsFolder + "\\TextField.ini");
            foreach (string field in fields)
            {
                writer.WriteLine(field);
            }
            writer.Close();
        }
        public static string UpdateTextField(List<MailTextField> textFields)
        {
            string configFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\caldaRel\\caldaRelMailer\\TextField.ini";
            try
            {
                StreamWriter writer = File.CreateText(configFile);
                foreach (MailTextField mailtext in textFields)
                {
                    writer.WriteLine(mailtext.Code + "~" + mailtext.Text);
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
        /// The file is read on every call. Replacement is case-sensitive and runs in file order,
        /// and an empty Text removes its placeholder from the body.
        /// </summary>
        public static string SetMailTextField(string mailbody)
        {
            List<MailTextField> textFields = GetTextField();
            string txt = mailbody;
            foreach (MailTextField textField in textFields)
            {
                txt = txt.Replace(textField.Code, textField.Text);
            }
            return txt;
        }
        public static string BuildEmail(string mailBody)
        {
            // This path is relative to the working directory.
            string footer = File.ReadAllText("data\\footer.htm");//get footer from our file
            int bodyEnd = mailBody.IndexOf("</body>");
            string body = mailBody;
            // The footer goes before the first lowercase "</body>". If that tag is missing or at
            // index 0, the footer is appended instead.
            if (bodyEnd > 0)
            {
                body = mailBody.Insert(bodyEnd, footer);
            }
            else
            {
                body = mailBody + footer;
            }
            // Placeholders are filled after the footer is added, so tokens inside the footer, such
            // as {Unsubscribe}, are filled too.
            return SetMailTextField(body);
        }
    }
}
