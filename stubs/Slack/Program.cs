// Stand-in for a Slack incoming webhook: listens on 127.0.0.1 and prints the JSON body of each
// message it receives, answering "ok" as Slack does. Usage: Slack [port (8125)]
using System.Net;

var port = args.Length > 0 ? int.Parse(args[0]) : 8125;
var listener = new HttpListener();
listener.Prefixes.Add($"http://127.0.0.1:{port}/");
listener.Start();
Console.WriteLine($"Slack webhook stand-in listening on http://127.0.0.1:{port}/");
while (true)
{
    var context = listener.GetContext();
    using (var reader = new StreamReader(context.Request.InputStream))
        Console.WriteLine($"{context.Request.HttpMethod} {context.Request.Url.AbsolutePath} {reader.ReadToEnd()}");
    var answer = "ok"u8.ToArray();
    context.Response.ContentType = "text/plain";
    context.Response.OutputStream.Write(answer);
    context.Response.Close();
}
