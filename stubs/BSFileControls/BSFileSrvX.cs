// Stand-in for the product's server ActiveX control (CLSID 998e254b-2478-42ce-8609-fba695633180),
// which cannot be had without COM. The container (stubs/AxHost.cs) creates it and calls it by name
// through bsFileServerSDK.IBSFileSrvX. It listens on TCP for the client stand-in (BSFileClnX.cs,
// protocol in Protocol.cs) and serves each client on a thread of its own, where it fires
// IBSFileSrvXEvents: the host answers each request with a local path, and the control acts on the
// file system there.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Threading;
using bsFileServerSDK;

namespace BSFileControls
{
    [Guid("998e254b-2478-42ce-8609-fba695633180")]
    public class BSFileSrvX : UCOMIConnectionPointContainer, IDisposable
    {
        /// <summary>
        /// One connected client; only its own thread changes it after it is added.
        /// </summary>
        private sealed class Client
        {
            public int Handle;
            public Channel Channel;
            public Thread Thread;
            public string Address;
            public int Port;
            public string Username = "";
            public bool SignedIn;
            public int UploadId;
            public FileStream Upload;
            public string UploadPath;
            public long UploadSize;
            public int DownloadId;
            public FileStream Download;
            public long DownloadSize;
        }

        private readonly ConnectionPoint<IBSFileSrvXEvents> events;
        private readonly object sync = new object();
        private readonly Dictionary<int, Client> clients = new Dictionary<int, Client>();
        private TcpListener listener;
        private int lastHandle;

        public BSFileSrvX()
        {
            events = new ConnectionPoint<IBSFileSrvXEvents>(this);
            SecretKey = "";
        }

        public int ListeningPort { get; set; }

        public int SecurityMode { get; set; }

        public string SecretKey { get; set; }

        public int LastError { get; private set; }

        public bool Running
        {
            get
            {
                lock (sync)
                {
                    return listener != null;
                }
            }
        }

        public bool Start()
        {
            lock (sync)
            {
                if (listener != null)
                {
                    return true;
                }
                TcpListener l = new TcpListener(IPAddress.Any, ListeningPort);
                try
                {
                    l.Start();
                }
                catch (Exception)
                {
                    LastError = 301;
                    return false;
                }
                listener = l;
                int mode = SecurityMode;
                string key = SecretKey;
                Thread thread = new Thread(delegate () { Accept(l, mode, key); });
                thread.IsBackground = true;
                thread.Start();
                return true;
            }
        }

        /// <summary>
        /// Stops listening and closes every connection; waits a little for their threads to end.
        /// </summary>
        public bool Stop()
        {
            List<Client> list;
            lock (sync)
            {
                if (listener == null)
                {
                    return true;
                }
                listener.Stop();
                listener = null;
                list = new List<Client>(clients.Values);
            }
            foreach (Client c in list)
            {
                c.Channel.Dispose();
            }
            foreach (Client c in list)
            {
                if (c.Thread != Thread.CurrentThread)
                {
                    c.Thread.Join(5000);
                }
            }
            return true;
        }

        public string GetUsername(int handle)
        {
            Client c = Find(handle);
            return c == null ? "" : c.Username;
        }

        public string GetClientAddress(int handle)
        {
            Client c = Find(handle);
            return c == null ? "" : c.Address;
        }

        public int GetClientPort(int handle)
        {
            Client c = Find(handle);
            return c == null ? 0 : c.Port;
        }

        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
        {
            events.Find(ref riid, out ppCP);
        }

        public void Dispose()
        {
            Stop();
        }

        private Client Find(int handle)
        {
            lock (sync)
            {
                Client c;
                clients.TryGetValue(handle, out c);
                return c;
            }
        }

        private void Accept(TcpListener l, int mode, string key)
        {
            while (true)
            {
                TcpClient tcp;
                try
                {
                    tcp = l.AcceptTcpClient();
                }
                catch (Exception)
                {
                    return;
                }
                Client c = new Client();
                IPEndPoint remote = (IPEndPoint)tcp.Client.RemoteEndPoint;
                c.Address = remote.Address.ToString();
                c.Port = remote.Port;
                c.Channel = new Channel(tcp);
                c.Thread = new Thread(delegate () { Serve(c, mode, key); });
                c.Thread.IsBackground = true;
                lock (sync)
                {
                    if (listener != l)
                    {
                        c.Channel.Dispose();
                        return;
                    }
                    c.Handle = ++lastHandle;
                    clients.Add(c.Handle, c);
                }
                c.Thread.Start();
            }
        }

        private void Serve(Client c, int mode, string key)
        {
            bool announced = false;
            try
            {
                c.Channel.Handshake(true, mode, key);
                announced = true;
                Fire(e => e.OnNewClient(c.Handle));
                while (true)
                {
                    Msg type;
                    BinaryReader r = c.Channel.Receive(out type);
                    Handle(c, type, r);
                }
            }
            catch (Exception)
            {
                // The connection ended: closed by either side, broken, or the server stopped.
            }
            if (c.Upload != null)
            {
                EndUpload(c, 101, false);
            }
            if (c.Download != null)
            {
                EndDownload(c, 101, false);
            }
            if (announced)
            {
                Fire(e => e.OnClientDisconnected(c.Handle));
            }
            lock (sync)
            {
                clients.Remove(c.Handle);
            }
            c.Channel.Dispose();
        }

        private void Handle(Client c, Msg type, BinaryReader r)
        {
            switch (type)
            {
                case Msg.SignIn:
                    SignIn(c, r.ReadString(), r.ReadString());
                    break;
                case Msg.ListFolder:
                    ListFolder(c, r.ReadString());
                    break;
                case Msg.CreateFolder:
                {
                    string folder = r.ReadString();
                    string local = "";
                    int code = Ask(c, e => e.OnNeedCreateFolder(c.Handle, folder, ref local));
                    code = Act(code, 309, delegate
                    {
                        if (Directory.Exists(local) || File.Exists(local))
                        {
                            throw new IOException("The name exists.");
                        }
                        Directory.CreateDirectory(local);
                    }, local);
                    c.Channel.Send(Msg.CreateFolderDone, code);
                    break;
                }
                case Msg.DeleteFolder:
                {
                    string folder = r.ReadString();
                    string local = "";
                    int code = Ask(c, e => e.OnNeedDeleteFolder(c.Handle, folder, ref local));
                    code = Act(code, 310, () => Directory.Delete(local), local);
                    c.Channel.Send(Msg.DeleteFolderDone, code);
                    break;
                }
                case Msg.RenameFolder:
                {
                    string oldFolder = r.ReadString();
                    string newFolder = r.ReadString();
                    string localOld = "";
                    string localNew = "";
                    int code = Ask(c, e => e.OnNeedRenameFolder(c.Handle, oldFolder, newFolder, ref localOld, ref localNew));
                    code = Act(code, 312, delegate
                    {
                        if (!Directory.Exists(localOld))
                        {
                            throw new DirectoryNotFoundException();
                        }
                        Directory.Move(localOld, localNew);
                    }, localOld, localNew);
                    c.Channel.Send(Msg.RenameFolderDone, code);
                    break;
                }
                case Msg.RenameFile:
                {
                    string oldFile = r.ReadString();
                    string newFile = r.ReadString();
                    string localOld = "";
                    string localNew = "";
                    int code = Ask(c, e => e.OnNeedRenameFile(c.Handle, oldFile, newFile, ref localOld, ref localNew));
                    code = Act(code, 313, () => File.Move(localOld, localNew), localOld, localNew);
                    c.Channel.Send(Msg.RenameFileDone, code);
                    break;
                }
                case Msg.DeleteFile:
                {
                    string file = r.ReadString();
                    string local = "";
                    int code = Ask(c, e => e.OnNeedDeleteFile(c.Handle, file, ref local));
                    code = Act(code, 311, delegate
                    {
                        if (!File.Exists(local))
                        {
                            throw new FileNotFoundException();
                        }
                        File.Delete(local);
                    }, local);
                    c.Channel.Send(Msg.DeleteFileDone, code);
                    break;
                }
                case Msg.UploadStart:
                    UploadStart(c, r.ReadInt32(), r.ReadString(), r.ReadInt64());
                    break;
                case Msg.UploadData:
                    UploadData(c, r.ReadInt32(), r.ReadBytes(r.ReadInt32()));
                    break;
                case Msg.UploadCancel:
                    if (c.Upload != null && c.UploadId == r.ReadInt32())
                    {
                        EndUpload(c, r.ReadInt32(), false);
                    }
                    break;
                case Msg.DownloadStart:
                    DownloadStart(c, r.ReadInt32(), r.ReadString());
                    break;
                case Msg.DownloadAck:
                    DownloadAck(c, r.ReadInt32(), r.ReadInt32());
                    break;
            }
        }

        /// <summary>
        /// The host sets the password that user must give; left empty, an empty password passes.
        /// </summary>
        private void SignIn(Client c, string user, string password)
        {
            string expected = "";
            int code = Fire(e => e.OnNeedPassword(c.Handle, user, ref expected)) ? 0 : 306;
            if (code == 0 && password != (expected ?? ""))
            {
                code = 302;
            }
            c.SignedIn = code == 0;
            c.Username = c.SignedIn ? user : "";
            if (c.SignedIn)
            {
                Fire(e => e.OnSignin(c.Handle));
            }
            c.Channel.Send(Msg.SigninDone, code);
        }

        private void ListFolder(Client c, string folder)
        {
            string local = "";
            int code = Ask(c, e => e.OnNeedListFolder(c.Handle, folder, ref local));
            code = Act(code, 308, delegate
            {
                DirectoryInfo dir = new DirectoryInfo(local);
                foreach (DirectoryInfo d in dir.GetDirectories())
                {
                    c.Channel.Send(Msg.ListItem, d.Name, true, 0L, d.LastWriteTimeUtc.ToFileTimeUtc());
                }
                foreach (FileInfo f in dir.GetFiles())
                {
                    c.Channel.Send(Msg.ListItem, f.Name, false, f.Length, f.LastWriteTimeUtc.ToFileTimeUtc());
                }
            }, local);
            Fire(e => e.OnListFolderDone(c.Handle, code));
            c.Channel.Send(Msg.ListFolderDone, code);
        }

        /// <summary>
        /// Writes the upload to the local path plus the transfer suffix; each chunk is acknowledged.
        /// </summary>
        private void UploadStart(Client c, int id, string file, long size)
        {
            if (c.Upload != null)
            {
                EndUpload(c, 200, false);
            }
            string local = "";
            int code = Ask(c, e => e.OnNeedUpload(c.Handle, file, ref local));
            code = Act(code, 315, () => c.Upload = new FileStream(local + Channel.TransferSuffix, FileMode.Create, FileAccess.Write), local);
            c.UploadId = id;
            c.UploadPath = local;
            c.UploadSize = size;
            if (code != 0)
            {
                EndUpload(c, code, true);
                return;
            }
            NextUpload(c);
        }

        private void UploadData(Client c, int id, byte[] data)
        {
            if (c.Upload == null || c.UploadId != id)
            {
                return;
            }
            int code = Act(0, 317, () => c.Upload.Write(data, 0, data.Length));
            if (code != 0)
            {
                EndUpload(c, code, true);
                return;
            }
            NextUpload(c);
        }

        /// <summary>
        /// Asks for the next chunk, or renames the complete upload to its own name.
        /// </summary>
        private void NextUpload(Client c)
        {
            if (c.Upload.Position < c.UploadSize)
            {
                c.Channel.Send(Msg.UploadAck, c.UploadId);
                return;
            }
            int code = Act(0, 317, () => c.Upload.Close());
            code = Act(code, 318, () => Channel.Complete(c.UploadPath));
            EndUpload(c, code, true);
        }

        /// <summary>
        /// Ends the upload with code (dropping the partial file on failure) and tells the host and,
        /// if asked, the client.
        /// </summary>
        private void EndUpload(Client c, int code, bool tellClient)
        {
            if (c.Upload != null)
            {
                Quietly(c.Upload.Close);
                c.Upload = null;
                if (code != 0)
                {
                    Quietly(() => File.Delete(c.UploadPath + Channel.TransferSuffix));
                }
            }
            Fire(e => e.OnUploadDone(c.Handle, code));
            if (tellClient)
            {
                c.Channel.Send(Msg.UploadDone, c.UploadId, code);
            }
        }

        /// <summary>
        /// Tells the client the size; the client then acknowledges the size and every chunk.
        /// </summary>
        private void DownloadStart(Client c, int id, string file)
        {
            if (c.Download != null)
            {
                EndDownload(c, 200, false);
            }
            string local = "";
            int code = Ask(c, e => e.OnNeedDownload(c.Handle, file, ref local));
            code = Act(code, 314, () => c.Download = new FileStream(local, FileMode.Open, FileAccess.Read, FileShare.Read), local);
            c.DownloadId = id;
            if (code != 0)
            {
                EndDownload(c, code, true);
                return;
            }
            c.DownloadSize = c.Download.Length;
            c.Channel.Send(Msg.DownloadSize, id, c.DownloadSize);
        }

        /// <summary>
        /// Sends the next chunk; code 0 once all is sent (or any other code) ends the download.
        /// </summary>
        private void DownloadAck(Client c, int id, int code)
        {
            if (c.Download == null || c.DownloadId != id)
            {
                return;
            }
            if (code != 0 || c.Download.Position >= c.DownloadSize)
            {
                EndDownload(c, code, false);
                return;
            }
            byte[] chunk = Channel.ReadChunk(c.Download, c.DownloadSize - c.Download.Position);
            if (chunk == null)
            {
                EndDownload(c, 316, true);
                return;
            }
            c.Channel.Send(Msg.DownloadData, id, chunk);
        }

        private void EndDownload(Client c, int code, bool tellClient)
        {
            if (c.Download != null)
            {
                Quietly(c.Download.Close);
                c.Download = null;
            }
            Fire(e => e.OnDownloadDone(c.Handle, code));
            if (tellClient)
            {
                c.Channel.Send(Msg.DownloadDone, c.DownloadId, code);
            }
        }

        /// <summary>
        /// Fires an event to every advised sink; false when a sink threw.
        /// </summary>
        private bool Fire(Action<IBSFileSrvXEvents> call)
        {
            bool ok = true;
            foreach (IBSFileSrvXEvents sink in events.Sinks())
            {
                try
                {
                    call(sink);
                }
                catch (Exception)
                {
                    ok = false;
                }
            }
            return ok;
        }

        /// <summary>
        /// Fires an OnNeed... event: 302 before sign-in, 306 when the host's handler threw, else 0.
        /// </summary>
        private int Ask(Client c, Action<IBSFileSrvXEvents> call)
        {
            if (!c.SignedIn)
            {
                return 302;
            }
            return Fire(call) ? 0 : 306;
        }

        private static void Quietly(Action action)
        {
            try
            {
                action();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Does action if code is 0: 302 when the host left a local path empty, failCode when the
        /// action throws, else 0. A code other than 0 is given back as it is.
        /// </summary>
        private static int Act(int code, int failCode, Action action, params string[] locals)
        {
            if (code != 0)
            {
                return code;
            }
            foreach (string local in locals)
            {
                if (string.IsNullOrEmpty(local))
                {
                    return 302;
                }
            }
            try
            {
                action();
                return 0;
            }
            catch (Exception)
            {
                return failCode;
            }
        }
    }
}
