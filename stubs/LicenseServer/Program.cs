// Stand-in for the vendor's licence server, which cannot be had. A small HTTP listener on
// 127.0.0.1 that answers RenbeRel.Class_WPActivation's requests (form fields POSTed, answer
// lines key=value). It ALWAYS REFUSES every activation, trial, deactivation and licence request
// (no licence is ever "activated" or "trial"), and answers the update query with the version and
// download link it is started with. Each request is written to the console.
// Start: mono LicenseServer.exe <port> [<version> <download link>]
using System;
using System.IO;
using System.Net;
using System.Text;

static class Program
{
    static void Main(string[] args)
    {
        string version = args.Length > 1 ? args[1] : "";
        string link = args.Length > 2 ? args[2] : "";
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + int.Parse(args[0]) + "/");
        listener.Start();
        Console.WriteLine("Licence server stand-in on http://127.0.0.1:" + args[0] + "/");
        while (true)
        {
            HttpListenerContext ctx = listener.GetContext();
            string path = ctx.Request.Url.AbsolutePath;
            using (var reader = new StreamReader(ctx.Request.InputStream))
                Console.WriteLine(path + " " + reader.ReadToEnd());

            string answer;
            if (path == "/ping")
                answer = "result=ok";
            else if (path == "/update/check")
                answer = "result=ok\nlicence=none\nversion=" + version + "\nversionforuser=" + version
                         + "\nlink=" + link + "\ncanupdate=1";
            else
                answer = "result=refused\nlicence=none\nmessage=The licence server refused the request.";

            byte[] body = Encoding.UTF8.GetBytes(answer);
            ctx.Response.ContentType = "text/plain; charset=utf-8";
            ctx.Response.OutputStream.Write(body, 0, body.Length);
            ctx.Response.Close();
        }
    }
}
