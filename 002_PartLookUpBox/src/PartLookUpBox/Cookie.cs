/*
 * Parses a cookie header string into its Domain, Path and expiry attributes, and rebuilds the
 * remaining name=value pairs into CookieResponce. The expiry is moved onto the local clock by the
 * gap between local time and the supplied server date. Expired and ToString read these fields
 * after construction.
 */
using System.Linq;
using System.Text;
using System;
using System.Web;
using System.Text.RegularExpressions;
using System.Globalization;

namespace PartLookUpBox {
	public class Cookie {
		public readonly String Domain;
		public readonly String Path;
		public readonly DateTime? Expires = null;
		public readonly String CookieResponce;



		public Cookie(String cookie, DateTime serverDate) {
			// This default of five hours from now stays in place when there is no expires pair or
			// its value fails to parse.
			Expires = DateTime.Now.AddHours(5);
			var culInfo = CultureInfo.InvariantCulture;
			// Local time minus server time. For example, if the local clock is 2 minutes ahead of
			// the server, every parsed expiry is pushed 2 minutes later.
			var min_diff = (DateTime.Now - serverDate);
			var sb = new StringBuilder();

			// A pair is matched when a ";" or the end of the string
			// follows it.
			foreach (Match match in Regex.Matches(cookie, "([^;=]+)=([^;]*)(?:;|$)")) {
				if (match.Groups.Count == 3) {
					String key = match.Groups[1].Value;
					String value = match.Groups[2].Value;
					// Pairs after the first keep the blank that follows ";", so leading spaces are
					// trimmed before the lowercase comparison.
					switch (key.ToLower().TrimStart()) {
						case "domain":
							this.Domain = value;
							break;
						case "path":
							this.Path = value;
							break;
						case "expires":
							try {
								Expires = DateTime.Parse(value, culInfo);
								Expires = ((DateTime)Expires).Add(min_diff);
							} catch (Exception) {
							}
							break;
						default:
							// Other pairs are joined with one space, so "a=1;b=2" becomes "a=1;
							// b=2;".
							if (sb.Length != 0) {
								sb.Append(" ");
							}
							sb.AppendFormat(culInfo, "{0}={1};", key, value);
							break;
					}
				}
			}
			CookieResponce = sb.ToString();
		}

		/// <summary>
		/// The cast cannot fail here because the constructor always assigns Expires.
		/// </summary>
		public Boolean Expired { get { return DateTime.Compare((DateTime)Expires, DateTime.Now) < 0; } }

		public override string ToString() {
			var sb = new StringBuilder();
			sb.Append(CookieResponce);
			sb.Append("\r\n");
			sb.Append(String.Format("Path={0}", Path));
			sb.Append("\r\n");
			sb.Append(String.Format("Domain={0}", Domain));
			sb.Append("\r\n");
			sb.Append(String.Format("Expires={0}", Expires));
			sb.Append("\r\n");
			sb.Append(String.Format("Hours Left:{0}", ((DateTime)Expires).Subtract(DateTime.Now).TotalHours));
			sb.Append("\r\n");
			return sb.ToString();
		}
	}
}
