/*
 * Creates clients for the parts service. Parts reads an optional host override and a username and
 * password from the local-machine registry once, and keeps them in static fields. It then rewrites
 * the client's default host and attaches network credentials when a username is present. The two
 * delegates above match the signatures of the filtered list methods on the client.
 */
using System;
using System.Web;
using System.Net;

public delegate System.Data.DataSet SimpleFilteredPartNumberList(string filter, int numb);

public delegate System.Data.DataSet ComplexFilteredPartNumberList(string filter1, string filter2, int numb);

namespace PartLookUpBox
{
    public class WS
    {
        public static WELMETEC_Parts.parts Parts()
        {
            var ws = new WELMETEC_Parts.parts();
            // GetHost fills strHost on its first call, and the Replace below relies on that. Only
            // an empty stored value skips the rewrite.
            if (GetHost() != "")
            {
                // For example, a hostoverride value of "srv2" keeps the path but points the URL at
                // srv2.
                ws.Url = ws.Url.Replace("//etrack", "//" + strHost);
            }
            if (PerformAuth())
            {
                // With PreAuthenticate set, credentials go with the first request instead of after
                // an authentication challenge.
                ws.PreAuthenticate = true;
                ws.Credentials = new NetworkCredential(strUsername, strPassword);
            }
            return ws;
        }

        public static Cookie cookieObject = null;

        private static string strHost = null;
        private static string strUsername = null;
        private static string strPassword = null;
        
        /// <summary>
        /// Registry lookups happen only on the first call. After that, strUsername is never null,
        /// so later calls only test it for empty. A missing key or a missing username value both
        /// leave both strings empty, and that turns authentication off.
        /// </summary>
        private static bool PerformAuth()
        {
            if (strUsername == null)
            {
                Microsoft.Win32.RegistryKey rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Welmetec\\eTrack");
                if (rk == null)
                {
                    strUsername = "";
                    strPassword = "";
                }
                else
                {
                    strUsername = (string)rk.GetValue("username");
                    strPassword = (string)rk.GetValue("password");
                    rk.Close();
                }
                if (strUsername == null)
                {
                    strUsername = "";
                    strPassword = "";
                }
            }

            if (strUsername == "")
            {
                return false;
            }

            return true;
        }
        
        /// <summary>
        /// Cached in the same way as the credentials. A missing key or a missing hostoverride value
        /// falls back to the built-in default host, so the result is never null.
        /// </summary>
        private static string GetHost()
        {
            if (strHost == null)
            {
                Microsoft.Win32.RegistryKey rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Welmetec\\eTrack");
                if (rk == null)
                {
                    strHost = "ws.parts-host.example";
                }
                else
                {
                    strHost = (string)rk.GetValue("hostoverride");
                    rk.Close();
                    if (strHost == null)
                    {
                        strHost = "ws.parts-host.example";
                    }
                }
            }
            return strHost;
        }
    }

}
