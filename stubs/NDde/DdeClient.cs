// Stand-in of the NDde client library and of the DDE quote server it talks to: DDE is Windows-only and NDde is
// not served by NuGet. The server's values come from a plain text file of item=value lines named
// <service>_<topic>.txt in the program's folder (MMSDDE_FUSA.txt for the client); it is read again every second,
// and a changed value of an advised item raises Advise through the synchronizing object.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Text;
using System.Threading;

namespace NDde
{
    public class DdeException : Exception
    {
        public DdeException(string message) : base(message) { }
    }
}

namespace NDde.Client
{
    public class DdeAdviseEventArgs : EventArgs
    {
        public DdeAdviseEventArgs(string item, string text)
        {
            Item = item;
            Text = text;
        }

        public string Item { get; private set; }
        public string Text { get; private set; }
    }

    public class DdeClient : IDisposable
    {
        private readonly string service;
        private readonly string topic;
        private readonly ISynchronizeInvoke synchronizingObject;
        private readonly Dictionary<string, string> advised = new Dictionary<string, string>();
        private Timer poll;

        public event EventHandler<DdeAdviseEventArgs> Advise;

        public DdeClient(string service, string topic, ISynchronizeInvoke synchronizingObject)
        {
            this.service = service;
            this.topic = topic;
            this.synchronizingObject = synchronizingObject;
        }

        public bool IsConnected { get; private set; }

        private string FilePath
        {
            get { return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, service + "_" + topic + ".txt"); }
        }

        private Dictionary<string, string> ReadValues()
        {
            Dictionary<string, string> values = new Dictionary<string, string>();
            foreach (string line in File.ReadAllLines(FilePath))
            {
                int eq = line.IndexOf('=');
                if (eq > 0) values[line.Substring(0, eq).Trim()] = line.Substring(eq + 1).Trim();
            }
            return values;
        }

        public void Connect()
        {
            if (!File.Exists(FilePath)) throw new DdeException("The client failed to connect to " + service + "|" + topic + ".");
            IsConnected = true;
            poll = new Timer(Poll, null, 1000, 1000);
        }

        public void Disconnect()
        {
            IsConnected = false;
            if (poll != null) poll.Dispose();
            poll = null;
            lock (advised) advised.Clear();
        }

        /// <summary>
        /// This stub ignores format and timeout and always encodes the value in code page 950,
        /// whereas NDde passes the format to the server and waits at most timeout milliseconds.
        /// </summary>
        public byte[] Request(string item, int format, int timeout)
        {
            string value;
            if (!IsConnected) throw new DdeException("The client is not connected.");
            if (!ReadValues().TryGetValue(item, out value)) throw new DdeException("The server failed to process the request for " + item + ".");
            return Encoding.GetEncoding(950).GetBytes(value);
        }

        /// <summary>
        /// This stub ignores hot, format and timeout, and every change carries its text, whereas in
        /// NDde a warm link (hot false) raises Advise without data.
        /// </summary>
        public void StartAdvise(string item, int format, bool hot, int timeout)
        {
            string value;
            if (!IsConnected) throw new DdeException("The client is not connected.");
            if (!ReadValues().TryGetValue(item, out value)) throw new DdeException("The server failed to start an advise loop for " + item + ".");
            lock (advised) advised[item] = value;
        }

        private void Poll(object state)
        {
            Dictionary<string, string> values;
            try
            {
                values = ReadValues();
            }
            catch (IOException)
            {
                return;
            }
            List<DdeAdviseEventArgs> changes = new List<DdeAdviseEventArgs>();
            lock (advised)
            {
                foreach (string item in new List<string>(advised.Keys))
                {
                    string value;
                    if (values.TryGetValue(item, out value) && value != advised[item])
                    {
                        advised[item] = value;
                        changes.Add(new DdeAdviseEventArgs(item, value));
                    }
                }
            }
            foreach (DdeAdviseEventArgs change in changes)
            {
                EventHandler<DdeAdviseEventArgs> handler = Advise;
                if (handler == null) continue;
                if (synchronizingObject != null && synchronizingObject.InvokeRequired)
                    synchronizingObject.BeginInvoke(handler, new object[] { this, change });
                else
                    handler(this, change);
            }
        }

        public void Dispose()
        {
            Disconnect();
        }
    }
}
