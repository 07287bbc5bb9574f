// Stand-in for the data server that the IPLink control and the OPC server reach over the network.
// Usage: IPServer [port [tagfile]] (port 3000 and tags.txt beside the program by default).
// The tag file holds "TagPath=Value" lines; a comma list is an array value. A "TagPath=Value" line
// on standard input changes a value while the server runs. Protocol, one line each way:
//   SUB tag / UNSUB tag     start or stop pushes of "VAL tag=value" ("BAD tag" for a tag not held)
//   READ tag                answer "OK value" or "ERR message"
//   WRITE tag=value         answer "OK" or "ERR message"
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

class IPServer
{
    static readonly Dictionary<string, string> values = new Dictionary<string, string>();
    static readonly Dictionary<StreamWriter, HashSet<string>> clients = new Dictionary<StreamWriter, HashSet<string>>();

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 3000;
        string file = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tags.txt");
        foreach (string line in File.ReadAllLines(file))
            Set(line);
        TcpListener listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine("IPServer listening on 127.0.0.1:" + port + " with " + values.Count + " tags");
        new Thread(() => { while (true) { TcpClient c = listener.AcceptTcpClient(); new Thread(() => Serve(c)) { IsBackground = true }.Start(); } }) { IsBackground = true }.Start();
        string input;
        while ((input = Console.ReadLine()) != null)
            Console.WriteLine(Set(input) ? "OK" : "ERR expected TagPath=Value");
        Thread.Sleep(Timeout.Infinite);
    }

    /// <summary>Stores a "TagPath=Value" line and pushes the value to the clients that hold the tag.</summary>
    static bool Set(string line)
    {
        int eq = line.IndexOf('=');
        if (eq <= 0)
            return false;
        string tag = line.Substring(0, eq).Trim(), value = line.Substring(eq + 1).Trim();
        lock (values)
        {
            values[tag] = value;
            foreach (KeyValuePair<StreamWriter, HashSet<string>> client in clients)
                if (client.Value.Contains(tag))
                    Send(client.Key, "VAL " + tag + "=" + value);
        }
        return true;
    }

    static void Send(StreamWriter writer, string line)
    {
        try
        {
            writer.WriteLine(line);
        }
        catch (Exception)
        {
        }
    }

    static void Serve(TcpClient client)
    {
        NetworkStream stream = client.GetStream();
        StreamReader reader = new StreamReader(stream, Encoding.UTF8);
        StreamWriter writer = new StreamWriter(stream, new UTF8Encoding(false)) { AutoFlush = true, NewLine = "\n" };
        HashSet<string> tags = new HashSet<string>();
        lock (values)
            clients.Add(writer, tags);
        try
        {
            string line;
            while ((line = reader.ReadLine()) != null)
            {
                int space = line.IndexOf(' ');
                string command = space < 0 ? line : line.Substring(0, space), tag = space < 0 ? "" : line.Substring(space + 1);
                lock (values)
                {
                    string value;
                    if (command == "SUB")
                    {
                        tags.Add(tag);
                        Send(writer, values.TryGetValue(tag, out value) ? "VAL " + tag + "=" + value : "BAD " + tag);
                    }
                    else if (command == "UNSUB")
                        tags.Remove(tag);
                    else if (command == "READ")
                        Send(writer, values.TryGetValue(tag, out value) ? "OK " + value : "ERR no such tag: " + tag);
                    else if (command == "WRITE" && tag.IndexOf('=') > 0 && values.ContainsKey(tag.Substring(0, tag.IndexOf('='))))
                    {
                        Send(writer, "OK");
                        Set(tag);
                    }
                    else if (command == "WRITE")
                        Send(writer, "ERR no such tag: " + tag.Split('=')[0]);
                    else
                        Send(writer, "ERR unknown request: " + line);
                }
            }
        }
        catch (Exception)
        {
        }
        lock (values)
            clients.Remove(writer);
        client.Close();
    }
}
