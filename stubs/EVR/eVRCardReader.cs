// Stands in for the eVR SDK's EVR.Reader: a card is a file in the folder EVR_READER names (Field=Value lines, then Signature=base64 RSA-SHA256 by a CSCA key).
using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Threading;
using PCSC;

namespace EVR.Reader
{
    public class eVRCardReaderException : Exception
    {
        public eVRCardReaderException(string message, Exception inner = null) : base(message, inner) { }
    }

    public class EFSOd
    {
        public bool PassiveAuthentication { get; internal set; }
        public bool IsValid { get; internal set; }
    }

    public class EFAA
    {
        public bool PassiveAuthentication { get; internal set; }
        public bool ActiveAuthentication { get; internal set; }
    }

    public abstract class Registration
    {
        public bool CRLCheckEnabled { get; set; }
        public bool PassiveAuthentication { get; internal set; }
        public bool SignatureValid { get; internal set; }
    }

    public class RegistrationA : Registration
    {
        public string A = "", DocumentNumber = "", C11 = "", C12 = "", C13 = "", C4 = "", E = "", D1 = "", D2 = "", D3 = "", K = "",
            F1 = "", G = "", S1 = "", S2 = "", P1 = "", P2 = "", P3 = "", Q = "";
    }

    public class RegistrationB : Registration
    {
        public string J = "", R = "", V9 = "", F2 = "", F3 = "", T = "", O1 = "", O2 = "";
    }

    public class RegistrationC : Registration
    {
        public string CVOVersion = "", B1 = "", B2 = "", I = "";
    }

    public class eVRCardReader
    {
        private readonly X509Certificate2[] m_Csca;
        private readonly CardRemovedEvent m_Removed;
        private readonly CardInsertedEvent m_Inserted;
        private readonly string m_Folder = Environment.GetEnvironmentVariable("EVR_READER") ?? Path.Combine(Path.GetTempPath(), "evr-reader");
        private readonly Timer m_Timer;
        private bool m_Running;
        private string m_Card; // the card file last seen

        /// <summary>Starts watching the reader's folder; a card already there is reported as inserted.</summary>
        public eVRCardReader(X509Certificate2[] csca, CardRemovedEvent removed, CardInsertedEvent inserted)
        {
            m_Csca = csca;
            m_Removed = removed;
            m_Inserted = inserted;
            m_Timer = new Timer(_ => Poll());
            StartMonitor();
        }

        public EFSOd EFSOd { get; private set; }
        public EFAA EFAA { get; private set; }
        public RegistrationA RegistrationA { get; private set; }
        public RegistrationB RegistrationB { get; private set; }
        public RegistrationC RegistrationC { get; private set; }
        public bool DisplayError { get; set; }

        /// <summary>This stand-in has no card manager of its own.</summary>
        public bool CardManagerDisabled() { return true; }

        public void StartMonitor()
        {
            lock (m_Timer) { m_Running = true; m_Timer.Change(0, 200); }
        }

        public void StopMonitor()
        {
            lock (m_Timer) { m_Running = false; m_Timer.Change(Timeout.Infinite, Timeout.Infinite); }
        }

        private void Poll()
        {
            lock (m_Timer)
            {
                var card = CardFile(m_Folder);
                if (!m_Running || card == m_Card) return;
                var was = m_Card;
                m_Card = card;
                // Both events carry the watched folder's path as the reader name, and SelectReader
                // and Read then treat that name as a folder; with PC/SC the reader name is the
                // name of the reader device itself.
                if (was != null) m_Removed?.Invoke(this, new CardStatusEventArgs(m_Folder));
                if (card != null) m_Inserted?.Invoke(this, new CardStatusEventArgs(m_Folder));
            }
        }

        private static string CardFile(string folder)
        {
            return Directory.Exists(folder) ? Directory.GetFiles(folder).OrderBy(f => f, StringComparer.Ordinal).FirstOrDefault() : null;
        }

        public void SelectReader(string readerName)
        {
            if (!Directory.Exists(readerName)) throw new eVRCardReaderException("Kaartlezer niet gevonden: " + readerName);
        }

        public void Read(string readerName)
        {
            var file = CardFile(readerName) ?? throw new eVRCardReaderException("Geen kaart in de lezer");
            string[] lines;
            try { lines = File.ReadAllLines(file, Encoding.UTF8); }
            catch (IOException ex) { throw new eVRCardReaderException("Kaart niet leesbaar", ex); }
            var groups = new Registration[] { new RegistrationA(), new RegistrationB(), new RegistrationC() };
            var signed = new StringBuilder();
            byte[] signature = null;
            foreach (var line in lines.Where(l => l.Length > 0))
            {
                var eq = line.IndexOf('=');
                var key = eq > 0 ? line.Substring(0, eq) : throw new eVRCardReaderException("Ongeldige regel: " + line);
                if (key == "Signature")
                {
                    try { signature = Convert.FromBase64String(line.Substring(eq + 1)); }
                    catch (FormatException ex) { throw new eVRCardReaderException("Ongeldige handtekening", ex); }
                    continue;
                }
                var group = groups.FirstOrDefault(g => g.GetType().GetField(key) != null) ?? throw new eVRCardReaderException("Onbekend veld: " + key);
                group.GetType().GetField(key).SetValue(group, line.Substring(eq + 1));
                signed.Append(signed.Length > 0 ? "\n" : "").Append(line);
            }
            var data = Encoding.UTF8.GetBytes(signed.ToString());
            var signer = signature == null ? null : m_Csca.FirstOrDefault(c => c.GetRSAPublicKey()?.VerifyData(data, signature, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1) == true);
            var ok = signer != null;
            EFSOd = new EFSOd { PassiveAuthentication = ok, IsValid = ok && signer.NotBefore <= DateTime.Now && DateTime.Now <= signer.NotAfter };
            // ActiveAuthentication only repeats the result of the signature check here, and no
            // challenge is sent to a chip, unlike real active authentication, where the chip signs
            // a challenge with its own private key.
            EFAA = new EFAA { PassiveAuthentication = ok, ActiveAuthentication = ok };
            foreach (var g in groups) { g.PassiveAuthentication = ok; g.SignatureValid = ok; }
            RegistrationA = (RegistrationA)groups[0];
            RegistrationB = (RegistrationB)groups[1];
            RegistrationC = (RegistrationC)groups[2];
        }
    }
}
