using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace SDK.Tests
{
    /// <summary>
    /// The server control's event path: bsFileServerSDK's sink helper and event provider,
    /// AxbsFileServerSDK's multicaster and wrapper, against the server stand-in.
    /// </summary>
    public class ServerEventTests
    {
        private static int FreePort()
        {
            TcpListener l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        private static void WaitFor(Func<bool> condition, string what)
        {
            DateTime limit = DateTime.Now.AddSeconds(15);
            while (!condition())
            {
                if (DateTime.Now > limit)
                {
                    throw new TimeoutException("Waited for: " + what);
                }
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }

        private static readonly System.Collections.Concurrent.BlockingCollection<Action> work = new System.Collections.Concurrent.BlockingCollection<Action>();
        private static Thread uiThread;

        /// <summary>
        /// Runs window code as a Windows Forms program does, so the client control's events come
        /// back to its thread. Mono's WindowsFormsSynchronizationContext posts to the thread that
        /// first used it, so all window code of the tests runs on one thread.
        /// </summary>
        private static void RunUi(Action body)
        {
            lock (work)
            {
                if (uiThread == null)
                {
                    uiThread = new Thread(() =>
                    {
                        SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
                        foreach (Action item in work.GetConsumingEnumerable())
                        {
                            item();
                        }
                    });
                    uiThread.IsBackground = true;
                    uiThread.Start();
                }
            }
            Exception failure = null;
            using (ManualResetEventSlim finished = new ManualResetEventSlim())
            {
                work.Add(() =>
                {
                    try
                    {
                        body();
                    }
                    catch (Exception e)
                    {
                        failure = e;
                    }
                    finally
                    {
                        finished.Set();
                    }
                });
                finished.Wait();
            }
            if (failure != null)
            {
                throw new Exception(failure.Message, failure);
            }
        }

        [Fact]
        public void SinkHelperForwardsOnlyToASetDelegate()
        {
            bsFileServerSDK.IBSFileSrvXEvents_SinkHelper helper = new bsFileServerSDK.IBSFileSrvXEvents_SinkHelper();
            string local = "kept";
            helper.OnNeedDownload(7, "\\a.txt", ref local);
            Assert.Equal("kept", local);

            int handle = 0;
            string remote = null;
            helper.m_OnNeedDownloadDelegate = (int h, string f, ref string l) => { handle = h; remote = f; l = "/srv/a.txt"; };
            helper.OnNeedDownload(7, "\\a.txt", ref local);
            Assert.Equal(7, handle);
            Assert.Equal("\\a.txt", remote);
            Assert.Equal("/srv/a.txt", local);

            helper.OnNeedUpload(7, "\\b.txt", ref local);
            Assert.Equal("/srv/a.txt", local);
        }

        [Fact]
        public void MulticasterCopiesByRefValuesBackAfterTheRaise()
        {
            RunUi(() =>
            {
                using (AxbsFileServerSDK.AxBSFileSrvX host = new AxbsFileServerSDK.AxBSFileSrvX())
                {
                    AxbsFileServerSDK.AxBSFileSrvXEventMulticaster multicaster = new AxbsFileServerSDK.AxBSFileSrvXEventMulticaster(host);
                    host.OnNeedRenameFile += (s, e) => { e.aLocalOldFile = "/r/" + e.aOldFile; e.aLocalNewFile = "/r/" + e.aNewFile; };
                    string oldLocal = "";
                    string newLocal = "";
                    multicaster.OnNeedRenameFile(3, "a", "b", ref oldLocal, ref newLocal);
                    Assert.Equal("/r/a", oldLocal);
                    Assert.Equal("/r/b", newLocal);

                    string password = "given";
                    multicaster.OnNeedPassword(3, "guest", ref password);
                    Assert.Equal("given", password);
                }
            });
        }

        [Fact]
        public void ProviderAdvisesASinkPerHandlerAndRemovesOnlyItsOwn()
        {
            RunUi(() =>
            {
                BSFileControls.BSFileSrvX server = new BSFileControls.BSFileSrvX();
                server.ListeningPort = FreePort();
                Assert.True(server.Start());
                List<BSFileControls.BSFileClnX> clients = new List<BSFileControls.BSFileClnX>();
                Action connect = () =>
                {
                    BSFileControls.BSFileClnX client = new BSFileControls.BSFileClnX();
                    clients.Add(client);
                    Assert.True(client.Connect("localhost", server.ListeningPort));
                };
                List<int> first = new List<int>();
                List<int> second = new List<int>();
                List<int> later = new List<int>();
                bsFileServerSDK.IBSFileSrvXEvents_OnNewClientEventHandler h1 = h => { lock (first) first.Add(h); };
                bsFileServerSDK.IBSFileSrvXEvents_OnNewClientEventHandler h2 = h => { lock (second) second.Add(h); };

                bsFileServerSDK.IBSFileSrvXEvents_EventProvider provider = new bsFileServerSDK.IBSFileSrvXEvents_EventProvider(server);
                // Before any add there is no list, and nothing to remove.
                provider.remove_OnNewClient(h1);
                provider.add_OnNewClient(h1);
                provider.add_OnNewClient(h2);
                connect();
                WaitFor(() => first.Count == 1 && second.Count == 1, "both handlers");
                Assert.Equal(first, second);

                provider.remove_OnNewClient(h1);
                connect();
                WaitFor(() => second.Count == 2, "the handler still added");
                Assert.Single(first);

                // Dispose unadvises the sinks still in the list.
                provider.Dispose();
                bsFileServerSDK.IBSFileSrvXEvents_EventProvider another = new bsFileServerSDK.IBSFileSrvXEvents_EventProvider(server);
                another.add_OnNewClient(h => { lock (later) later.Add(h); });
                connect();
                WaitFor(() => later.Count == 1, "the new provider's handler");
                Assert.Equal(2, second.Count);

                clients.ForEach(c => c.Dispose());
                server.Dispose();
            });
        }

        [Fact]
        public void HostHandlerChoosesTheLocalPathTheServerActsOn()
        {
            string root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
            Directory.CreateDirectory(root);
            RunUi(() =>
            {
                using (AxbsFileServerSDK.AxBSFileSrvX server = new AxbsFileServerSDK.AxBSFileSrvX())
                using (AxBSFileClientSDK.AxBSFileClnX client = new AxBSFileClientSDK.AxBSFileClnX())
                {
                    ((ISupportInitialize)server).BeginInit();
                    ((ISupportInitialize)server).EndInit();
                    ((ISupportInitialize)client).BeginInit();
                    ((ISupportInitialize)client).EndInit();
                    server.ListeningPort = FreePort();
                    AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedCreateFolderEventHandler choose = (s, e) => e.aLocalFolder = Path.Combine(root, "chosen");
                    server.OnNeedCreateFolder += choose;
                    Assert.True(server.Start());

                    List<int> codes = new List<int>();
                    client.OnConnected += (s, e) => client.SignIn("", "");
                    client.OnCreateFolderDone += (s, e) => codes.Add(e.aCode);
                    Assert.True(client.Connect("localhost", server.ListeningPort));
                    WaitFor(() => client.Signedin, "the sign-in");

                    Assert.True(client.CreateFolder("\\asked"));
                    WaitFor(() => codes.Count == 1, "the first folder");
                    Assert.Equal(0, codes[0]);
                    Assert.Equal(new[] { Path.Combine(root, "chosen") }, Directory.GetDirectories(root));

                    // With no local path set, the request is refused.
                    server.OnNeedCreateFolder -= choose;
                    Assert.True(client.CreateFolder("\\other"));
                    WaitFor(() => codes.Count == 2, "the second folder");
                    Assert.Equal(302, codes[1]);
                    Assert.Single(Directory.GetDirectories(root));
                }
            });
            Directory.Delete(root, true);
        }
    }
}
