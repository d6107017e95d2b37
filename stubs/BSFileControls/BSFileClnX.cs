// Stand-in for the product's client ActiveX control (CLSID 5e93c43d-5523-485b-a813-9a4719822a08),
// which cannot be had without COM. The container (stubs/AxHost.cs) creates it and calls it by name
// through BSFileClientSDK.IBSFileClnX. It talks to the server stand-in (BSFileSrvX.cs) over TCP
// (Protocol.cs). A network thread only connects and reads messages; it posts each one to the
// thread that created the control (the window's thread), where all state changes, file work and
// IBSFileClnXEvents happen.
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Threading;
using BSFileClientSDK;

namespace BSFileControls
{
    [Guid("5e93c43d-5523-485b-a813-9a4719822a08")]
    public class BSFileClnX : UCOMIConnectionPointContainer, IDisposable
    {
        /// <summary>
        /// An upload or a download in progress.
        /// </summary>
        private sealed class Transfer
        {
            public int Id;
            public FileStream File;
            public string LocalPath;
            public long Size;
            public long Count;
            public bool AllSent;
        }

        private readonly SynchronizationContext context;
        private readonly ConnectionPoint<IBSFileClnXEvents> events;
        // The Done messages awaited from the server, in the order of the requests.
        private readonly List<Msg> pending = new List<Msg>();
        private Channel channel;
        private Transfer upload;
        private Transfer download;
        private int lastTransferId;
        private string signinUsername = "";
        private bool connecting;
        private bool connected;
        private bool signedin;
        private string username = "";
        private string serverAddress = "";
        private int serverPort;
        private int lastError;

        public BSFileClnX()
        {
            // The container creates the control on the window's thread after its Control exists,
            // so this is the WindowsFormsSynchronizationContext of that thread.
            context = SynchronizationContext.Current ?? new SynchronizationContext();
            events = new ConnectionPoint<IBSFileClnXEvents>(this);
            SecretKey = "";
        }

        public bool Connected
        {
            get { return connected; }
        }

        public bool Connecting
        {
            get { return connecting; }
        }

        public bool Signedin
        {
            get { return signedin; }
        }

        public string Username
        {
            get { return username; }
        }

        public string ServerAddress
        {
            get { return serverAddress; }
        }

        public int ServerPort
        {
            get { return serverPort; }
        }

        public int SecurityMode { get; set; }

        public string SecretKey { get; set; }

        public int LastError
        {
            get { return lastError; }
        }

        public bool Connect(string aAddr, int aPort)
        {
            if (channel != null)
            {
                return Fail(205);
            }
            serverAddress = aAddr;
            serverPort = aPort;
            Channel ch = new Channel();
            channel = ch;
            connecting = true;
            int mode = SecurityMode;
            string key = SecretKey;
            Thread thread = new Thread(delegate () { Run(ch, aAddr, aPort, mode, key); });
            thread.IsBackground = true;
            thread.Start();
            return true;
        }

        public bool Disconnect()
        {
            if (channel == null)
            {
                return Fail(101);
            }
            EndConnection(s => s.OnDisconnected());
            return true;
        }

        public bool SignIn(string aUsername, string aPassword)
        {
            if (!connected || !Send(Msg.SignIn, aUsername, aPassword))
            {
                return Fail(101);
            }
            signinUsername = aUsername ?? "";
            pending.Add(Msg.SigninDone);
            return true;
        }

        public bool ListFolder(string aFolder)
        {
            return Request(Msg.ListFolder, Msg.ListFolderDone, aFolder);
        }

        public bool CreateFolder(string aFolder)
        {
            return Request(Msg.CreateFolder, Msg.CreateFolderDone, aFolder);
        }

        public bool RenameFolder(string aOldFolder, string aNewFolder)
        {
            return Request(Msg.RenameFolder, Msg.RenameFolderDone, aOldFolder, aNewFolder);
        }

        public bool RenameFile(string aOldFile, string aNewFile)
        {
            return Request(Msg.RenameFile, Msg.RenameFileDone, aOldFile, aNewFile);
        }

        public bool DeleteFolder(string aFolder)
        {
            return Request(Msg.DeleteFolder, Msg.DeleteFolderDone, aFolder);
        }

        public bool DeleteFile(string aFile)
        {
            return Request(Msg.DeleteFile, Msg.DeleteFileDone, aFile);
        }

        /// <summary>
        /// Sends the local file aFile as aFolder\name, one chunk per acknowledgement of the server.
        /// </summary>
        public bool Upload(string aFile, string aFolder)
        {
            if (!signedin)
            {
                return Fail(202);
            }
            if (upload != null)
            {
                return Fail(205);
            }
            Transfer t = new Transfer();
            try
            {
                t.File = new FileStream(aFile, FileMode.Open, FileAccess.Read, FileShare.Read);
            }
            catch (Exception)
            {
                return Fail(212);
            }
            t.Id = ++lastTransferId;
            t.Size = t.File.Length;
            string remote = (aFolder ?? "").TrimEnd('\\') + "\\" + Path.GetFileName(aFile);
            if (!Send(Msg.UploadStart, t.Id, remote, t.Size))
            {
                t.File.Close();
                return Fail(101);
            }
            upload = t;
            return true;
        }

        /// <summary>
        /// Fetches the remote file aFile into the local folder aFolder under the same name.
        /// </summary>
        public bool Download(string aFile, string aFolder)
        {
            if (!signedin)
            {
                return Fail(202);
            }
            if (download != null)
            {
                return Fail(205);
            }
            Transfer t = new Transfer();
            aFile = aFile ?? "";
            t.LocalPath = Path.Combine(aFolder ?? "", aFile.Substring(aFile.LastIndexOf('\\') + 1));
            try
            {
                t.File = new FileStream(t.LocalPath + Channel.TransferSuffix, FileMode.Create, FileAccess.Write);
            }
            catch (Exception)
            {
                return Fail(213);
            }
            t.Id = ++lastTransferId;
            if (!Send(Msg.DownloadStart, t.Id, aFile))
            {
                Discard(t);
                return Fail(101);
            }
            download = t;
            return true;
        }

        /// <summary>
        /// Stops the upload; once all of it is sent, the server's answer decides its Done.
        /// </summary>
        public bool CancelUpload()
        {
            Transfer t = upload;
            if (t == null)
            {
                return Fail(201);
            }
            if (t.AllSent)
            {
                return true;
            }
            upload = null;
            t.File.Close();
            Send(Msg.UploadCancel, t.Id, 200);
            PostEvent(s => s.OnUploadDone(200));
            return true;
        }

        public bool CancelDownload()
        {
            Transfer t = download;
            if (t == null)
            {
                return Fail(201);
            }
            EndDownload(t, 200, true);
            return true;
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
            if (channel != null)
            {
                channel.Dispose();
                channel = null;
            }
            if (upload != null)
            {
                upload.File.Close();
                upload = null;
            }
            if (download != null)
            {
                Discard(download);
                download = null;
            }
        }

        /// <summary>
        /// The network thread of one connection: connects, shakes hands and reads messages.
        /// </summary>
        private void Run(Channel ch, string addr, int port, int mode, string key)
        {
            try
            {
                ch.Connect(addr, port);
                ch.Handshake(false, mode, key);
            }
            catch (Exception)
            {
                Post(ch, delegate { EndConnection(s => s.OnClosed()); });
                return;
            }
            Post(ch, delegate
            {
                connecting = false;
                connected = true;
                Fire(s => s.OnConnected());
            });
            try
            {
                while (true)
                {
                    Msg type;
                    BinaryReader r = ch.Receive(out type);
                    Post(ch, delegate { Handle(type, r); });
                }
            }
            catch (Exception)
            {
                Post(ch, delegate { EndConnection(s => s.OnDisconnected()); });
            }
        }

        /// <summary>
        /// Runs action on the control's thread if ch is still the connection then.
        /// </summary>
        private void Post(Channel ch, Action action)
        {
            context.Post(delegate
            {
                if (ch == channel)
                {
                    action();
                }
            }, null);
        }

        private void PostEvent(Action<IBSFileClnXEvents> call)
        {
            context.Post(delegate { Fire(call); }, null);
        }

        private void Fire(Action<IBSFileClnXEvents> call)
        {
            foreach (IBSFileClnXEvents sink in events.Sinks())
            {
                call(sink);
            }
        }

        /// <summary>
        /// Closes the connection; what was awaited on it ends with 101, then last is fired.
        /// </summary>
        private void EndConnection(Action<IBSFileClnXEvents> last)
        {
            channel.Dispose();
            channel = null;
            connecting = false;
            connected = false;
            signedin = false;
            username = "";
            foreach (Msg done in pending)
            {
                Msg type = done;
                PostEvent(s => Done(s, type, 101));
            }
            pending.Clear();
            if (upload != null)
            {
                upload.File.Close();
                upload = null;
                PostEvent(s => s.OnUploadDone(101));
            }
            if (download != null)
            {
                Discard(download);
                download = null;
                PostEvent(s => s.OnDownloadDone(101));
            }
            PostEvent(last);
        }

        private void Handle(Msg type, BinaryReader r)
        {
            switch (type)
            {
                case Msg.SigninDone:
                case Msg.ListFolderDone:
                case Msg.CreateFolderDone:
                case Msg.RenameFolderDone:
                case Msg.RenameFileDone:
                case Msg.DeleteFolderDone:
                case Msg.DeleteFileDone:
                    int code = r.ReadInt32();
                    pending.Remove(type);
                    if (type == Msg.SigninDone)
                    {
                        signedin = code == 0;
                        username = signedin ? signinUsername : "";
                    }
                    Fire(s => Done(s, type, code));
                    break;
                case Msg.ListItem:
                    string name = r.ReadString();
                    bool folder = r.ReadBoolean();
                    long size = r.ReadInt64();
                    long time = r.ReadInt64();
                    Fire(s => s.OnHaveListItem(name, folder, Lo(size), Hi(size), Lo(time), Hi(time)));
                    break;
                case Msg.UploadAck:
                    if (upload != null && upload.Id == r.ReadInt32() && !upload.AllSent)
                    {
                        SendChunk(upload);
                    }
                    break;
                case Msg.UploadDone:
                    if (upload != null && upload.Id == r.ReadInt32())
                    {
                        EndUpload(upload, r.ReadInt32());
                    }
                    break;
                case Msg.DownloadSize:
                    if (download != null && download.Id == r.ReadInt32())
                    {
                        download.Size = r.ReadInt64();
                        Received(download);
                    }
                    break;
                case Msg.DownloadData:
                    if (download != null && download.Id == r.ReadInt32())
                    {
                        Write(download, r.ReadBytes(r.ReadInt32()));
                    }
                    break;
                case Msg.DownloadDone:
                    if (download != null && download.Id == r.ReadInt32())
                    {
                        EndDownload(download, r.ReadInt32(), false);
                    }
                    break;
            }
        }

        private static void Done(IBSFileClnXEvents sink, Msg type, int code)
        {
            switch (type)
            {
                case Msg.SigninDone:
                    sink.OnSigninDone(code);
                    break;
                case Msg.ListFolderDone:
                    sink.OnListFolderDone(code);
                    break;
                case Msg.CreateFolderDone:
                    sink.OnCreateFolderDone(code);
                    break;
                case Msg.RenameFolderDone:
                    sink.OnRenameFolderDone(code);
                    break;
                case Msg.RenameFileDone:
                    sink.OnRenameFileDone(code);
                    break;
                case Msg.DeleteFolderDone:
                    sink.OnDeleteFolderDone(code);
                    break;
                case Msg.DeleteFileDone:
                    sink.OnDeleteFileDone(code);
                    break;
            }
        }

        /// <summary>
        /// Reports the progress so far, then sends the next chunk (unless a handler cancelled).
        /// </summary>
        private void SendChunk(Transfer t)
        {
            Fire(s => s.OnUploadProgress(Lo(t.Count), Hi(t.Count), Lo(t.Size), Hi(t.Size)));
            if (upload != t)
            {
                return;
            }
            byte[] chunk = Channel.ReadChunk(t.File, t.Size - t.Count);
            if (chunk == null)
            {
                Send(Msg.UploadCancel, t.Id, 214);
                EndUpload(t, 214);
                return;
            }
            t.Count += chunk.Length;
            t.AllSent = t.Count == t.Size;
            Send(Msg.UploadData, t.Id, chunk);
        }

        private void EndUpload(Transfer t, int code)
        {
            upload = null;
            t.File.Close();
            if (code == 0)
            {
                Fire(s => s.OnUploadProgress(Lo(t.Size), Hi(t.Size), Lo(t.Size), Hi(t.Size)));
            }
            Fire(s => s.OnUploadDone(code));
        }

        private void Write(Transfer t, byte[] data)
        {
            try
            {
                t.File.Write(data, 0, data.Length);
            }
            catch (Exception)
            {
                EndDownload(t, 215, true);
                return;
            }
            t.Count += data.Length;
            Fire(s => s.OnDownloadProgress(Lo(t.Count), Hi(t.Count), Lo(t.Size), Hi(t.Size)));
            if (download == t)
            {
                Received(t);
            }
        }

        /// <summary>
        /// Asks for the next chunk, or ends the complete download under its own name.
        /// </summary>
        private void Received(Transfer t)
        {
            if (t.Count < t.Size)
            {
                Send(Msg.DownloadAck, t.Id, 0);
                return;
            }
            download = null;
            int code = 0;
            try
            {
                t.File.Close();
            }
            catch (Exception)
            {
                code = 215;
            }
            try
            {
                if (code == 0)
                {
                    Channel.Complete(t.LocalPath);
                }
            }
            catch (Exception)
            {
                code = 216;
            }
            if (code != 0)
            {
                Discard(t);
            }
            Send(Msg.DownloadAck, t.Id, code);
            Fire(s => s.OnDownloadDone(code));
        }

        /// <summary>
        /// Ends the download with code, dropping the partial file; tells the server if asked.
        /// </summary>
        private void EndDownload(Transfer t, int code, bool tellServer)
        {
            download = null;
            Discard(t);
            if (tellServer)
            {
                Send(Msg.DownloadAck, t.Id, code);
            }
            PostEvent(s => s.OnDownloadDone(code));
        }

        private static void Discard(Transfer t)
        {
            try
            {
                t.File.Close();
                File.Delete(t.LocalPath + Channel.TransferSuffix);
            }
            catch (Exception)
            {
            }
        }

        private bool Request(Msg type, Msg done, params object[] fields)
        {
            if (!signedin)
            {
                return Fail(202);
            }
            if (!Send(type, fields))
            {
                return Fail(101);
            }
            pending.Add(done);
            return true;
        }

        /// <summary>
        /// Sends on the current connection; false when there is none or it is broken (its reader
        /// then reports the end).
        /// </summary>
        private bool Send(Msg type, params object[] fields)
        {
            if (channel == null)
            {
                return false;
            }
            try
            {
                channel.Send(type, fields);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        private bool Fail(int code)
        {
            lastError = code;
            return false;
        }

        private static int Lo(long value)
        {
            return unchecked((int)value);
        }

        private static int Hi(long value)
        {
            return (int)(value >> 32);
        }
    }
}
