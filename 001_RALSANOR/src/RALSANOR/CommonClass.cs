/*
 * Holds shared static helpers: error reports built as HTML mail and sent over SMTP, a process-wide
 * string dictionary used as session storage, and one appbasic instance with fixed product and
 * contact settings. MailErrorAPI reads the sender, recipients and subject prefix from the static
 * p, takes company and user details from its own allnfo argument, and hands the message to
 * emailgmail_info. SessionManager and p are static, so every form in the process sees the same
 * values.
 */
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using RALSANOR;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.IO.Ports;
using System.Management;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Runtime.InteropServices.ComTypes;
using System.Security.Policy;
using System.Windows.Forms;
using System.Xml.Serialization;
using RALSANOR.allclassfile;

namespace RALSANOR
{
    public class CommonClass
    {
        /// <summary>
        /// The allnfo parameter named p hides the static field of the same name inside this method,
        /// so plain p means the argument and CommonClass.p means the shared settings. Nothing is
        /// sent when p.Compid is null.
        /// </summary>
        static public void MailErrorAPI(string pagename, string errinfun, allnfo p, string exmsg, int linenum)
        {
            if (p.Compid != null)
            {
                System.Net.Mail.MailMessage mailmsg = new System.Net.Mail.MailMessage();
                mailmsg.From = new System.Net.Mail.MailAddress(CommonClass.p.fromemail, CommonClass.p.softname);
                mailmsg.To.Add(CommonClass.p.suppeml);
                mailmsg.CC.Add(CommonClass.p.ictccemail);
                mailmsg.Subject = CommonClass.p.softname + " - Issues in " + pagename + ",";
                var emlBody = "Dear Team,";
                emlBody += "<br/>Customer Name:-";
                emlBody += "<br/>Compid:-" + p.Compid + ",";
                emlBody += "<br/>User Name:-" + p.byuser + ",";
                emlBody += "<br/>User ID:-" + p.byuser + ",";
                emlBody += "<br/>Compid:-" + p.Compid + ",";
                emlBody += "<br/>Page Name:-" + pagename + ",";
                emlBody += "<br/>Error in function:-" + errinfun + ",";
                emlBody += "<br/>Error in Line:-" + linenum + ".";
                emlBody += "<br /><br />We are getting below error in application please check it ASAP.";
                emlBody += "<br /><br /><b>" + exmsg + "</b>,";
                emlBody += "<br /><br />Thanks,";
                emlBody += "<br />";
                mailmsg.Body = emlBody;
                // IsBodyHtml must be true for the br and b tags in the body to render as markup
                // rather than as literal text.
                mailmsg.IsBodyHtml = true;
                // Sending is synchronous. An SMTP failure propagates to the caller after Dispose
                // runs.
                try
                {
                    emailgmail_info(mailmsg);
                }
                finally
                {
                    mailmsg.Dispose();
                }
            }
        }

        static public void emailgmail_info(System.Net.Mail.MailMessage msg)
        {
            // A new client is built for each message and disposed in finally, so no connection is
            // kept between reports. Port 587 with EnableSsl set uses STARTTLS, and Send blocks
            // until the server answers or throws.
            System.Net.Mail.SmtpClient smtp = new System.Net.Mail.SmtpClient();
            smtp.Host = "smtp.googlemail.com";
            smtp.Port = Convert.ToInt32("587");
            smtp.Credentials = new System.Net.NetworkCredential("SMTP_USERNAME", "SMTP_PASSWORD");
            smtp.EnableSsl = Convert.ToBoolean("True");
            try
            {
                smtp.Send(msg);
            }
            finally
            {
                smtp.Dispose();
            }
        }
        /// <summary>
        /// Shared settings instance that MailErrorAPI reads for the from address and display name,
        /// the support recipient, the copy recipient and the subject prefix.
        /// </summary>
        public static appbasic p = new appbasic();

        public static class SessionManager
        {
            public static Dictionary<string, string> SessionData = new Dictionary<string, string>();

            /// <summary>
            /// Adds the key or overwrites its value, so a repeated key keeps only the latest value.
            /// A null key makes the dictionary throw ArgumentNullException.
            /// </summary>
            public static void Set(string key, string value)
            {
                if (SessionData.ContainsKey(key))
                {
                    SessionData[key] = value;
                }
                else
                {
                    SessionData.Add(key, value);
                }
            }

            public static string Get(string key)
            {
                // A missing key yields null instead of throwing, so a null result cannot tell an
                // absent key from one stored with a null value.
                return SessionData.ContainsKey(key) ? SessionData[key] : null;
            }

            public static void Clear()
            {
                SessionData.Clear();
            }
        }

        public class appbasic
        {
            public string dfltappid = "9";

            public string softname = "PROSCAN";
            public string softurl = "https://erp.product.example/";
            public string salesmobno = "+00-0000000001";
            public string supportmobno = "+00-0000000002";
            public string ictwebsite = "www.vendor.example";
            public string ictnm = "Example Software House";
            public string salseml = "sales@vendor.example";
            public string suppeml = "support@vendor.example";
            public string fromemail = "info@vendor.example";
            public string ictccemail = "alerts@vendor.example";
            public string crmimgpath = "C:/Inetpub/vhosts/crm.example/images.crm.example";
            public string ictprodwbste = "https://www.product.example";
            public string procrmlvapi = "https://erp.product.example";
        }
        
    }
}
