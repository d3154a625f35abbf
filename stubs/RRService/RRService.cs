// Stand-in for the RadioReference SOAP web service (encoded SOAP 1.1, RPC style), which can't be reached from here.
// Serves on http://127.0.0.1:PORT/ the calls of the client in FreeSCAN (RRWsdlCD): getUserData, getStatesByList,
// getCountiesByList, getCountyInfo, getSubcatFreqs, getTrsBySysid, getTrsDetails, getTrsSites, getTrsTalkgroupCats,
// getTrsTalkgroups, getTag, getMode. Each answer is computed from the request over rrdata.xml, whose element names are
// the client's encoded type names and whose attributes are their members (attributes starting with '_' are keys only).
// A login not listed in rrdata.xml (UserInfoCD username/_password) gets a SOAP fault.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace RRService
{
    public static class Server
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/", SoapEnc = "http://schemas.xmlsoap.org/soap/encoding/",
            Xsi = "http://www.w3.org/2001/XMLSchema-instance", Tns = "http://127.0.0.1:9000/soap2";

        static void Main(string[] args)
        {
            Start(int.Parse(args[0]), args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rrdata.xml"));
            Console.WriteLine("RRService listening on http://127.0.0.1:" + args[0] + "/");
            Thread.Sleep(Timeout.Infinite);
        }

        public static HttpListener Start(int port, string dataFile)
        {
            var db = XElement.Load(dataFile);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            new Thread(() => { while (listener.IsListening) { try { Serve(listener.GetContext(), db); } catch (Exception) { } } }) { IsBackground = true }.Start();
            return listener;
        }

        static void Serve(HttpListenerContext ctx, XElement db)
        {
            XElement res; HttpStatusCode status = HttpStatusCode.OK;
            try { res = Answer(XElement.Load(ctx.Request.InputStream).Element(Soap + "Body"), db); }
            catch (Exception ex) { status = HttpStatusCode.InternalServerError; res = new XElement(Soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", ex.Message), new XElement("detail")); }
            var bytes = Encoding.UTF8.GetBytes(new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XAttribute(XNamespace.Xmlns + "soapenc", SoapEnc),
                new XAttribute(XNamespace.Xmlns + "xsi", Xsi), new XAttribute(XNamespace.Xmlns + "tns", Tns), new XElement(Soap + "Body", res)).ToString(SaveOptions.DisableFormatting));
            ctx.Response.StatusCode = (int)status; ctx.Response.ContentType = "text/xml; charset=utf-8"; ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length); ctx.Response.Close();
        }

        static XElement Answer(XElement body, XElement db)
        {
            var call = body.Elements().First();
            Func<XElement, XElement> Deref = e => { var h = (string)e.Attribute("href"); return h == null ? e : body.Elements().First(x => (string)x.Attribute("id") == h.Substring(1)); };
            Func<string, string> Param = n => Deref(call.Element(n)).Value;
            Func<string, int> IntParam = n => int.Parse(Param(n));
            var auth = Deref(call.Element("authInfo"));
            var user = db.Elements("UserInfoCD").FirstOrDefault(u => (string)u.Attribute("username") == (string)auth.Element("username") && (string)u.Attribute("_password") == (string)auth.Element("password"));
            if (user == null) throw new Exception("Invalid username or password");
            Func<string, string, string, IEnumerable<XElement>> Rows = (type, key, v) => db.Elements(type).Where(x => (string)x.Attribute(key) == v);
            XElement ret;
            switch (call.Name.LocalName)
            {
                case "getUserData": ret = Enc("return", user); break;
                case "getStatesByList":
                    var stids = Deref(call.Element("request")).Elements().Select(i => Deref(i).Element("stid").Value).ToList();
                    ret = Arr("return", "StateCD", db.Elements("StateCD").Where(s => stids.Contains((string)s.Attribute("stid")))); break;
                case "getCountiesByList":
                    var ctids = Deref(call.Element("request")).Elements().Select(i => Deref(i).Element("ctid").Value).ToList();
                    ret = Arr("return", "CountyCD", db.Elements("CountyInfoCD").Where(c => ctids.Contains((string)c.Attribute("ctid")))
                        .Select(c => new XElement("CountyCD", c.Attribute("ctid"), c.Attribute("countyName"), c.Attribute("countyHeader")))); break;
                case "getCountyInfo":
                    var county = new XElement(Need(Rows("CountyInfoCD", "ctid", Param("ctid")).FirstOrDefault(), "County"));
                    county.Add(new XElement("cats", Rows("catCD", "_ctid", Param("ctid")).Select(c => new XElement(c.Name, c.Attributes(), new XElement("subcats", Rows("subcatCD", "_cid", (string)c.Attribute("cid")))))),
                        new XElement("trsList", db.Elements("TrsCD").Where(t => t.Descendants("ctidCD").Any(x => (string)x.Attribute("ctid") == Param("ctid"))).Select(TrsList)));
                    ret = Enc("return", county); break;
                case "getSubcatFreqs": ret = Arr("return", "freqCD", Rows("freqCD", "scid", Param("scid"))); break;
                case "getTrsBySysid":
                    ret = Arr("return", "TrsListDef", db.Elements("TrsCD").Where(t => t.Descendants("trsSysidDef").Any(x => string.Equals((string)x.Attribute("sysid"), Param("sysid"), StringComparison.OrdinalIgnoreCase))).Select(TrsList)); break;
                case "getTrsDetails": ret = Enc("return", Need(Rows("TrsCD", "_sid", Param("sid")).FirstOrDefault(), "System")); break;
                case "getTrsSites": ret = Arr("return", "TrsSite", Rows("TrsSite", "_sid", Param("sid"))); break;
                case "getTrsTalkgroupCats": ret = Arr("return", "TalkgroupCatCD", Rows("TalkgroupCatCD", "sid", Param("sid"))); break;
                case "getTrsTalkgroups":
                    ret = Arr("return", "TalkgroupCD", Rows("TalkgroupCD", "_sid", Param("sid")).Where(t => (IntParam("tgCid") == 0 || (int)t.Attribute("tgCid") == IntParam("tgCid")) && (IntParam("tgDec") == 0 || (int)t.Attribute("tgDec") == IntParam("tgDec"))
                        && (IntParam("tgTag") == 0 || t.Descendants("tag").Any(g => (int)g.Attribute("tagId") == IntParam("tgTag"))))); break;
                case "getTag": ret = Arr("return", "tag", Param("id") == "0" ? db.Elements("tag") : Rows("tag", "tagId", Param("id"))); break;
                case "getMode": ret = Arr("return", "mode", Param("id") == "0" ? db.Elements("mode") : Rows("mode", "modeId", Param("id"))); break;
                default: throw new Exception("Unknown method " + call.Name.LocalName);
            }
            return new XElement(Tns + (call.Name.LocalName + "Response"), ret);
        }

        static XElement Need(XElement e, string what) { if (e == null) throw new Exception(what + " not found"); return e; }

        static XElement TrsList(XElement t) { return new XElement("TrsListDef", new XAttribute("sid", (string)t.Attribute("_sid")), t.Attribute("sName")); }

        // One data element as an encoded struct: attributes become members, a child wrapper element an array member.
        static XElement Enc(string name, XElement d)
        {
            return new XElement(name, new XAttribute(Xsi + "type", "tns:" + d.Name.LocalName),
                d.Attributes().Where(a => !a.Name.LocalName.StartsWith("_")).Select(a => new XElement(a.Name.LocalName, a.Value)),
                d.Elements().Where(w => w.HasElements).Select(w => Arr(w.Name.LocalName, w.Elements().First().Name.LocalName, w.Elements())));
        }

        static XElement Arr(string name, string type, IEnumerable<XElement> items)
        {
            var list = items.ToList();
            return new XElement(name, new XAttribute(Xsi + "type", "soapenc:Array"), new XAttribute(SoapEnc + "arrayType", "tns:" + type + "[" + list.Count + "]"), list.Select(i => Enc("item", i)));
        }
    }
}
