using System;
using System.Collections.Specialized;
using System.IO;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Web;

namespace Telerik.DockExamples.Tests
{
	/// <summary>
	/// A browser's part in a page's life, for tests against the running sites: it gets a page
	/// keeping the session cookie, and posts it back with what a browser would send.
	/// </summary>
	public class PageClient
	{
		private CookieContainer _cookies = new CookieContainer();
		private string _contentType;
		private string _html;
		private Uri _url;

		/// <summary>
		/// The address of a site that serve.sh started: "cs" on $CS_PORT (8081), "vb" on $VB_PORT (8082).
		/// </summary>
		public static string Site(string name)
		{
			string port = Environment.GetEnvironmentVariable(name.ToUpperInvariant() + "_PORT");

			return "http://127.0.0.1:" + (string.IsNullOrEmpty(port) ? ((name == "cs") ? "8081" : "8082") : port) + "/";
		}

		public string ContentType
		{
			get { return _contentType; }
		}

		public string Html
		{
			get { return _html; }
		}

		public string Get(string url)
		{
			return Send(new Uri(url), null);
		}

		/// <summary>
		/// Posts the page back as a browser would: its hidden and text fields and checked boxes,
		/// then the given name and value pairs; a null value leaves that field out.
		/// </summary>
		public string PostBack(params string[] fields)
		{
			NameValueCollection form = new NameValueCollection();

			foreach (Match input in Regex.Matches(_html, "<input[^>]*>"))
			{
				string type = Attribute(input.Value, "type");
				string name = Attribute(input.Value, "name");

				if ((name != null) && ((type == "hidden") || (type == "text") || (input.Value.Contains("checked") && ((type == "checkbox") || (type == "radio")))))
				{
					form[name] = Attribute(input.Value, "value") ?? ((type == "text") ? "" : "on");
				}
			}

			for (int i = 0; i < fields.Length; i += 2)
			{
				form.Remove(fields[i]);

				if (fields[i + 1] != null)
				{
					form[fields[i]] = fields[i + 1];
				}
			}

			StringBuilder body = new StringBuilder();

			foreach (string name in form)
			{
				body.Append(body.Length > 0 ? "&" : "").Append(HttpUtility.UrlEncode(name)).Append('=').Append(HttpUtility.UrlEncode(form[name]));
			}

			string action = Attribute(Regex.Match(_html, "<form[^>]*>").Value, "action");

			return Send(new Uri(_url, action), body.ToString());
		}

		/// <summary>
		/// The layout that the manager rendered into its hidden field.
		/// </summary>
		public string Layout
		{
			get { return Value("RadDockingManager1"); }
		}

		/// <summary>
		/// The value of the input with this id, or null where there is none.
		/// </summary>
		public string Value(string id)
		{
			Match input = Regex.Match(_html, "<input[^>]*\\sid=\"" + id + "\"[^>]*>");

			return input.Success ? (Attribute(input.Value, "value") ?? "") : null;
		}

		public bool IsChecked(string id)
		{
			return Regex.IsMatch(_html, "<input[^>]*\\sid=\"" + id + "\"[^>]*\\schecked");
		}

		/// <summary>
		/// Whether the element with the given id renders inside the zone's div.
		/// </summary>
		public bool InZone(string id, string zoneId)
		{
			int start = _html.IndexOf("id=\"" + zoneId + "\"");
			int end = start;

			for (int depth = 1; (start >= 0) && (depth > 0); )
			{
				Match tag = new Regex("</?div\\b").Match(_html, end + 1);

				end = tag.Index;
				depth += (tag.Value == "<div") ? 1 : -1;
			}

			int at = _html.IndexOf("id=\"" + id + "\"");

			return (start >= 0) && (start < at) && (at < end);
		}

		private static string Attribute(string tag, string name)
		{
			Match match = Regex.Match(tag, "\\s" + name + "=\"([^\"]*)\"");

			return match.Success ? HttpUtility.HtmlDecode(match.Groups[1].Value) : null;
		}

		private string Send(Uri url, string body)
		{
			HttpWebRequest request = (HttpWebRequest) WebRequest.Create(url);

			request.CookieContainer = _cookies;

			if (body != null)
			{
				byte[] data = Encoding.UTF8.GetBytes(body);

				request.Method = "POST";
				request.ContentType = "application/x-www-form-urlencoded";

				using (Stream stream = request.GetRequestStream())
				{
					stream.Write(data, 0, data.Length);
				}
			}

			using (HttpWebResponse response = (HttpWebResponse) request.GetResponse())
			using (StreamReader reader = new StreamReader(response.GetResponseStream()))
			{
				_url = response.ResponseUri;
				_contentType = response.ContentType;
				_html = reader.ReadToEnd();
			}

			return _html;
		}
	}
}
