/*
 * Tests mail sending and HTTP downloads against servers that the tests start on loopback ports,
 * and adds a mail template test. HtmlMail sends inside a separate AppDomain whose configuration
 * file sets the SMTP host and port, and a netDumbster SimpleSmtpServer receives the mail.
 * DownloadHelper is run against FileServer, an HttpListener that serves files from the per-test
 * temp folder. Each HostsTests instance creates that folder in its constructor and deletes it in
 * Dispose. LabelRequestTests loads the core data and fills the labelrequest.html template from a
 * road label.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Mail;
using System.Net.Sockets;
using System.Threading;
using netDumbster.smtp;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Base.Templates;
using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.HTML;
using TELTATRA.PELSALIA.Services.Web;
using Xunit;

namespace Tests
{
    /// <summary>
    /// The outside hosts: mail through the SMTP server of the configuration, files from a web server.
    /// Each test starts its own server on a free port.
    /// </summary>
    public class HostsTests : IDisposable
    {
        /// <summary>
        /// xUnit creates a new instance for each test, so the Guid in the name gives every test its
        /// own folder.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "dgtests_" + Guid.NewGuid().ToString("N"));

        public HostsTests()
        {
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            // The recursive delete also removes the generated mail.config and any downloaded or
            // served files.
            Directory.Delete(folder, true);
        }

        /// <summary>
        /// Binding to port 0 lets the operating system choose a free port, which is read and then
        /// released. The caller either starts its own server there or uses it as a port where
        /// nothing listens.
        /// </summary>
        private static int GetFreePort()
        {
            TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        /// <summary>
        /// Sends the mail of SendUpdateMail in an application domain whose configuration file names the
        /// SMTP server 127.0.0.1 at the port (system.net/mailSettings/smtp, as the program's exe config).
        /// </summary>
        private bool SendWithMailServerPort(int Port)
        {
            // SmtpClient reads system.net mail settings from the application's configuration file.
            // A new AppDomain with its own ConfigurationFile gives the sending code this host and
            // port without touching the test host's configuration.
            string config = Path.Combine(folder, "mail.config");
            File.WriteAllText(config, "<?xml version=\"1.0\"?><configuration><system.net><mailSettings><smtp deliveryMethod=\"Network\"><network host=\"127.0.0.1\" port=\"" + Port + "\" /></smtp></mailSettings></system.net></configuration>");
            // ApplicationBase is the test's own base folder, so the new domain loads the same
            // assemblies.
            AppDomain domain = AppDomain.CreateDomain("mail", null, new AppDomainSetup { ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, ConfigurationFile = config });
            try
            {
                // DoCallBack takes a void method, so SendUpdateMail stores its result in the
                // domain's "sent" slot and the result is read back from there.
                domain.DoCallBack(SendUpdateMail);
                return (bool)domain.GetData("sent");
            }
            finally
            {
                // The domain is unloaded in finally, also when the send or the cast throws.
                AppDomain.Unload(domain);
            }
        }

        /// <summary>
        /// Runs inside the mail domain. It builds an HTML mail with one sender and two receivers,
        /// calls Send, and stores the bool result under "sent" for SendWithMailServerPort.
        /// </summary>
        private static void SendUpdateMail()
        {
            HtmlMail mail = new HtmlMail { Sender = new MailAddress("kontakt@firma.example"), Subject = "SimplyShipping - Update Version 3.4 erfolgreich", HtmlBody = "<h3>Installation</h3><p>Müller AG</p>" };
            mail.AddReceiver(new MailAddress("info@shop.example"));
            mail.AddReceiver(new MailAddress("kontakt@firma.example"));
            AppDomain.CurrentDomain.SetData("sent", mail.Send());
        }

        [Fact]
        public void HtmlMailIsDeliveredToTheServerOfTheConfiguration()
        {
            int port = GetFreePort();
            using (SimpleSmtpServer server = SimpleSmtpServer.Start(port))
            {
                Assert.True(SendWithMailServerPort(port));

                // Delivery may be counted after Send returns, so the server is polled up to 50
                // times at 100 ms, about five seconds at most. The loop stops at the first
                // received mail.
                for (int i = 0; i < 50 && server.ReceivedEmailCount == 0; i++)
                    Thread.Sleep(100);
                // Single throws unless exactly one message arrived, so both receivers must be
                // carried by one mail.
                SmtpMessage received = server.ReceivedEmail.Single();
                Assert.Equal("SimplyShipping - Update Version 3.4 erfolgreich", received.Subject);
                Assert.Equal("kontakt@firma.example", received.FromAddress.Address);
                // The receivers are compared in the order they were added with AddReceiver.
                Assert.Equal(new[] { "info@shop.example", "kontakt@firma.example" }, received.ToAddresses.Select(a => a.Address).ToArray());
                Assert.Equal("<h3>Installation</h3><p>Müller AG</p>", received.MessageParts[0].BodyData);
                Assert.Contains("Content-Type: text/html", received.Data);
            }
        }

        [Fact]
        public void HtmlMailSendIsFalseWhenNoServerListens()
        {
            // No server is started on the free port, so the connection is refused; Send is
            // expected to return false rather than throw.
            Assert.False(SendWithMailServerPort(GetFreePort()));

        }

        /// <summary>
        /// Blanks around an address are accepted. A display-name form, text without @, an empty
        /// string and null are all invalid.
        /// </summary>
        [Theory]
        [InlineData("kontakt@firma.example", true)]
        [InlineData(" kontakt@firma.example ", true)]
        [InlineData("Kontakt <kontakt@firma.example>", false)]
        [InlineData("kontakt.firma.example", false)]
        [InlineData("", false)]
        [InlineData(null, false)]
        public void OnlyPlainMailAddressesAreValid(string Address, bool IsValid)
        {
            Assert.Equal(IsValid, HtmlMail.IsValidEmailAddress(Address));
        }

        /// <summary>
        /// Serves the files of the test's folder over HTTP (GET and HEAD) on a free port until disposed.
        /// </summary>

        private sealed class FileServer : IDisposable
        {
            private readonly HttpListener listener = new HttpListener();
            public readonly string Url;

            public FileServer(string Folder)
            {
                // HttpListener prefixes must end with '/', and the port comes from GetFreePort.
                Url = "http://127.0.0.1:" + GetFreePort() + "/";
                listener.Prefixes.Add(Url);
                listener.Start();
                // One background thread serves one request at a time. It does not keep the test
                // process alive.
                new Thread(() =>
                {
                    while (listener.IsListening)
                    {
                        HttpListenerContext context;
                        // Close in Dispose makes the waiting GetContext throw, and either
                        // exception type ends the thread.
                        try { context = listener.GetContext(); } catch (HttpListenerException) { return; } catch (ObjectDisposedException) { return; }
                        // The URL path without its leading slash is joined to the folder, so
                        // /v35/file maps to a v35 subfolder. A path that does not exist there gets
                        // 404.
                        string file = Path.Combine(Folder, context.Request.Url.AbsolutePath.TrimStart('/'));
                        if (!File.Exists(file))
                            context.Response.StatusCode = 404;
                        else if (context.Request.HttpMethod == "HEAD")
                            context.Response.ContentLength64 = new FileInfo(file).Length;
                        else
                        {
                            byte[] content = File.ReadAllBytes(file);
                            context.Response.ContentLength64 = content.Length;
                            context.Response.OutputStream.Write(content, 0, content.Length);
                        }
                        // Closing the response sends it and frees the context before the next
                        // request is accepted.
                        context.Response.Close();
                    }
                }) { IsBackground = true }.Start();
            }

            public void Dispose()
            {
                listener.Close();
            }
        }

        [Fact]
        public void DownloadHelperWritesTheServedFileAndReportsItsEnd()
        {
            // The served file lives in a subfolder. The local download target has the same name,
            // and keeping it in the parent folder stops it from overwriting the source.
            string served = Path.Combine(folder, "served");
            Directory.CreateDirectory(served);
            // 200000 bytes cycling through 0 to 255, so any byte out of place makes the final
            // comparison fail.
            byte[] content = Enumerable.Range(0, 200000).Select(i => (byte)i).ToArray();
            File.WriteAllBytes(Path.Combine(served, "SimplyShipping_Update.exe"), content);
            // The revision text ends with CR LF, and GetRessourceContent is expected to return it
            // without the line break.
            File.WriteAllText(Path.Combine(served, "LastRevisionUpdate.txt"), "3.4.243.0\r\n");
            string local = Path.Combine(folder, "SimplyShipping_Update.exe");

            using (FileServer server = new FileServer(served))
            using (DownloadHelper downloader = new DownloadHelper())
            {
                Assert.True(DownloadHelper.IsRessourceExisting(new Uri(server.Url + "SimplyShipping_Update.exe")));
                // The v35 path does not exist in the served folder, so the server answers 404 and
                // the check is false.
                Assert.False(DownloadHelper.IsRessourceExisting(new Uri(server.Url + "v35/SimplyShipping_Update.exe")));
                Assert.Equal("3.4.243.0", downloader.GetRessourceContent(new Uri(server.Url + "LastRevisionUpdate.txt")));

                ManualResetEvent completed = new ManualResetEvent(false);
                AsyncCompletedEventArgs result = null;
                int lastPercentage = -1;
                // The progress handler keeps the last percentage reported. The completion handler
                // stores its arguments and then sets the event the test waits on.
                downloader.StartDownload(new Uri(server.Url + "SimplyShipping_Update.exe"), local, (s, e) => lastPercentage = e.ProgressPercentage, (s, e) => { result = e; completed.Set(); });

                // WaitOne returns false after 10 seconds without completion, which fails the test
                // instead of hanging it.
                Assert.True(completed.WaitOne(10000));
                Assert.Null(result.Error);
                Assert.False(result.Cancelled);
                Assert.Equal(100, lastPercentage);
                Assert.Equal(content, File.ReadAllBytes(local));
            }
        }

        [Fact]
        public void DownloadFromAnUnreachableServerEndsWithAnError()
        {
            using (DownloadHelper downloader = new DownloadHelper())
            {
                // A free port on which nothing is started, so the host can be neither reached nor
                // asked for the file.
                Uri address = new Uri("http://127.0.0.1:" + GetFreePort() + "/SimplyShipping_Update.exe");
                Assert.False(ConnectionHelper.IsHostAvailable(address));
                Assert.False(DownloadHelper.IsRessourceExisting(address));

                ManualResetEvent completed = new ManualResetEvent(false);
                AsyncCompletedEventArgs result = null;
                downloader.StartDownload(address, Path.Combine(folder, "SimplyShipping_Update.exe"), (s, e) => { }, (s, e) => { result = e; completed.Set(); });

                // Completion must still be reported for a failed download, carrying the error
                // instead of the file.
                Assert.True(completed.WaitOne(10000));
                Assert.NotNull(result.Error);
            }
        }
    }

    /// <summary>
    /// The label request of FormLabel: its mail template filled with a label of the core database.
    /// </summary>
    [Collection("AppConfiguration")]
    public class LabelRequestTests
    {
        public LabelRequestTests()
        {
            // xUnit builds the class anew for each test, so the core data load is called before
            // every test.
            Start.CoreData();
        }

        [Fact]
        public void LabelRequestOfALabelOfADangerousGoodFillsTheMailTemplate()
        {
            // First throws if no road good "1090" exists or its label list is empty. Cast throws
            // InvalidCastException if the first label is not a DangerousGoodLabel.
            DangerousGoodLabel label = CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == "1090").LabelList.Cast<DangerousGoodLabel>().First();
            HtmlModifier htmlModifier = new HtmlModifier();
            htmlModifier.LoadHtmlFromString(TemplateManager.GetHtmlTemplate("labelrequest.html"));

            // Elements of the template are filled from the label by its property names and types.
            // The checks below read the elements with id Name and Layout.
            htmlModifier.SetElementInnerHtmlByPropertyNamesAndTypes(label);

            // The template's title must not be blank after filling.
            Assert.False(string.IsNullOrWhiteSpace(htmlModifier.HtmlDocument.DocumentNode.SelectSingleNode("//head/title").InnerText));
            Assert.Equal(label.Name, htmlModifier.HtmlDocument.GetElementbyId("Name").InnerHtml);
            Assert.Equal("3", htmlModifier.HtmlDocument.GetElementbyId("Layout").InnerHtml);
        }
    }
}
