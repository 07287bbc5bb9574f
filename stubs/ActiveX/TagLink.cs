// Client side of the line protocol of the stand-in data server (stubs/IPServer), shared by the
// IPLink control stand-in and the OPC server stand-in. Requests: "SUB tag", "UNSUB tag",
// "READ tag" (answer "OK value" or "ERR message"), "WRITE tag=value" (answer "OK" or "ERR
// message"); the server pushes "VAL tag=value" to subscribers, or "BAD tag" for a tag it lacks.
using System;
using System.Collections.Concurrent;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace ActiveX
{
    public class TagLink : IDisposable
    {
        /// <summary>A subscribed tag's value (tag, value, good) arrives on the link's thread.</summary>
        public event Action<TagLink, string, object, bool> ValueArrived;
        /// <summary>The server closed the link, or it broke.</summary>
        public event Action<TagLink> Dropped;

        private readonly TcpClient client;
        private readonly StreamWriter writer;
        private readonly BlockingCollection<string> replies = new BlockingCollection<string>();
        private volatile bool closed;

        public TagLink(string host, int port)
        {
            client = new TcpClient();
            client.Connect(host, port);
            NetworkStream stream = client.GetStream();
            writer = new StreamWriter(stream, new UTF8Encoding(false)) { AutoFlush = true, NewLine = "\n" };
            StreamReader reader = new StreamReader(stream, Encoding.UTF8);
            new Thread(() => Receive(reader)) { IsBackground = true }.Start();
        }

        /// <summary>Reads the first number of a "host, port, ..." parameter and its host.</summary>
        public static TagLink Open(string networkParam)
        {
            string[] parts = (networkParam ?? "").Split(',');
            string host = parts[0].Trim();
            int port = parts.Length > 1 ? int.Parse(parts[1].Trim()) : 3000;
            return new TagLink(host.Length == 0 ? "127.0.0.1" : host, port);
        }

        public static object ParseValue(string text)
        {
            return text.Contains(",") ? (object)text.Split(',') : text;
        }

        public static string FormatValue(object value)
        {
            Array array = value as Array;
            if (array == null)
                return Convert.ToString(value);
            string[] items = new string[array.Length];
            for (int i = 0; i < items.Length; i++)
                items[i] = Convert.ToString(array.GetValue(i));
            return string.Join(",", items);
        }

        public void Subscribe(string tag)
        {
            Send("SUB " + tag);
        }

        public void Unsubscribe(string tag)
        {
            Send("UNSUB " + tag);
        }

        public bool Read(string tag, out object value, out string error)
        {
            string reply = Request("READ " + tag);
            value = reply.StartsWith("OK ") ? ParseValue(reply.Substring(3)) : null;
            return Succeeded(reply, out error);
        }

        public bool Write(string tag, object value, out string error)
        {
            return Succeeded(Request("WRITE " + tag + "=" + FormatValue(value)), out error);
        }

        /// <summary>True for an "OK" answer; else error takes the message of "ERR message".</summary>
        private static bool Succeeded(string reply, out string error)
        {
            error = reply.StartsWith("OK") ? "" : reply.Substring(Math.Min(4, reply.Length));
            return reply.StartsWith("OK");
        }

        private void Send(string line)
        {
            try
            {
                lock (writer)
                    writer.WriteLine(line);
            }
            catch (Exception)
            {
                Close();
            }
        }

        private string Request(string line)
        {
            lock (replies)
            {
                string reply;
                Send(line);
                if (closed || !replies.TryTake(out reply, 5000))
                    return "ERR the link to the server is down";
                return reply;
            }
        }

        private void Receive(StreamReader reader)
        {
            try
            {
                string line;
                while ((line = reader.ReadLine()) != null)
                {
                    if (line.StartsWith("VAL "))
                    {
                        int eq = line.IndexOf('=');
                        ValueArrived?.Invoke(this, line.Substring(4, eq - 4), ParseValue(line.Substring(eq + 1)), true);
                    }
                    else if (line.StartsWith("BAD "))
                        ValueArrived?.Invoke(this, line.Substring(4), null, false);
                    else
                        replies.Add(line);
                }
            }
            catch (Exception)
            {
            }
            Close();
        }

        private void Close()
        {
            if (closed)
                return;
            closed = true;
            replies.Add("ERR the link to the server is down");
            client.Close();
            Dropped?.Invoke(this);
        }

        public void Dispose()
        {
            Dropped = null;
            ValueArrived = null;
            Close();
        }
    }
}
