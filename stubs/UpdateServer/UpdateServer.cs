// Stand-in for the update server that Help > Check for Update asks (its address is the setting UpdateURL), which can't
// be reached from here. Serves on http://127.0.0.1:PORT/ the latest version it is given: a GET of any path answers
// it as plain text; other methods get 405.
using System;
using System.Net;
using System.Text;
using System.Threading;

namespace UpdateServer
{
    public static class Server
    {
        static void Main(string[] args)
        {
            Start(int.Parse(args[0]), args[1]);
            Console.WriteLine("Update server on http://127.0.0.1:" + args[0] + "/ serving version " + args[1]);
            Thread.Sleep(Timeout.Infinite);
        }

        public static HttpListener Start(int port, string version)
        {
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            new Thread(() => { while (listener.IsListening) { try { Serve(listener.GetContext(), version); } catch (Exception) { } } }) { IsBackground = true }.Start();
            return listener;
        }

        static void Serve(HttpListenerContext ctx, string version)
        {
            byte[] body = Encoding.UTF8.GetBytes(ctx.Request.HttpMethod == "GET" ? version + "\n" : "");
            ctx.Response.StatusCode = ctx.Request.HttpMethod == "GET" ? 200 : 405;
            ctx.Response.ContentType = "text/plain";
            ctx.Response.ContentLength64 = body.Length;
            ctx.Response.OutputStream.Write(body, 0, body.Length);
            ctx.Response.Close();
        }
    }
}
