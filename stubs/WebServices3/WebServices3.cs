// Stands in for WSE 3.0 (Microsoft.Web.Services3): username token in the wsse:Security header, response envelope kept.
using System;
using System.Collections.ObjectModel;
using System.IO;
using System.Security.Cryptography;
using System.Text;
using System.Web.Services.Protocols;
using System.Xml;
using Microsoft.Web.Services3.Design;
using Microsoft.Web.Services3.Security.Tokens;

namespace Microsoft.Web.Services3
{
    public class SoapEnvelope : XmlDocument { }

    public class SoapContext
    {
        public SoapEnvelope Envelope { get; internal set; }
    }

    public class WebServicesClientProtocol : SoapHttpClientProtocol
    {
        UsernameToken token;
        Policy policy;

        public SoapContext ResponseSoapContext { get; private set; }

        public void SetClientCredential<TToken>(TToken token) where TToken : UsernameToken { this.token = token; }

        public void SetPolicy(Policy policy) { this.policy = policy; }

        UsernameToken TokenToSend()
        {
            if (token == null || policy == null) return null;
            // Only a UsernameOverTransportAssertion in the policy makes this stub send the token,
            // and every other assertion is ignored; WSE 3.0 also applies its other turnkey
            // assertions, such as the certificate-based ones.
            foreach (var a in policy.Assertions) if (a is UsernameOverTransportAssertion) return token;
            return null;
        }

        protected override XmlWriter GetWriterForMessage(SoapClientMessage message, int bufferSize)
        {
            ResponseSoapContext = null;
            var enc = RequestEncoding ?? new UTF8Encoding(false);
            return new SecurityHeaderWriter(new StreamWriter(message.Stream, enc, Math.Max(bufferSize, 512)), TokenToSend());
        }

        protected override XmlReader GetReaderForMessage(SoapClientMessage message, int bufferSize)
        {
            var buffer = new MemoryStream();
            message.Stream.CopyTo(buffer);
            var env = new SoapEnvelope();
            env.Load(new MemoryStream(buffer.ToArray()));
            ResponseSoapContext = new SoapContext { Envelope = env };
            return new XmlTextReader(new MemoryStream(buffer.ToArray())) { DtdProcessing = DtdProcessing.Prohibit, XmlResolver = null };
        }

        sealed class SecurityHeaderWriter : XmlTextWriter
        {
            UsernameToken token;
            public SecurityHeaderWriter(TextWriter w, UsernameToken token) : base(w) { this.token = token; }

            public override void WriteStartElement(string prefix, string localName, string ns)
            {
                bool soapNs = ns == "http://schemas.xmlsoap.org/soap/envelope/" || ns == "http://www.w3.org/2003/05/soap-envelope";
                if (token != null && soapNs && localName == "Body")
                {
                    base.WriteStartElement(prefix, "Header", ns);
                    WriteToken(ns);
                    base.WriteEndElement();
                }
                base.WriteStartElement(prefix, localName, ns);
                if (token != null && soapNs && localName == "Header") WriteToken(ns);
            }

            void WriteToken(string soapNs)
            {
                const string wsse = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd";
                const string wsu = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd";
                var t = token;
                token = null;
                var nonce = new byte[16];
                using (var rng = RandomNumberGenerator.Create()) rng.GetBytes(nonce);
                string created = DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ss.fffZ");
                base.WriteStartElement("wsse", "Security", wsse);
                WriteAttributeString("mustUnderstand", soapNs, "1");
                base.WriteStartElement("wsse", "UsernameToken", wsse);
                WriteAttributeString("wsu", "Id", wsu, "SecurityToken-" + Guid.NewGuid());
                WriteElementString("wsse", "Username", wsse, t.Username);
                if (t.PasswordOption == PasswordOption.SendPlainText)
                {
                    base.WriteStartElement("wsse", "Password", wsse);
                    WriteAttributeString("Type", "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-username-token-profile-1.0#PasswordText");
                    WriteString(t.Password);
                    base.WriteEndElement();
                }
                WriteElementString("wsse", "Nonce", wsse, Convert.ToBase64String(nonce));
                WriteElementString("wsu", "Created", wsu, created);
                base.WriteEndElement();
                base.WriteEndElement();
            }
        }
    }
}

namespace Microsoft.Web.Services3.Security.Tokens
{
    /// <summary>
    /// This stub has no SendHashed member, unlike WSE 3.0, whose PasswordOption also offers sending
    /// a password digest.
    /// </summary>
    public enum PasswordOption { SendNone, SendPlainText }

    public class UsernameToken
    {
        public UsernameToken(string username, string password, PasswordOption passwordOption)
        {
            Username = username;
            Password = password;
            PasswordOption = passwordOption;
        }

        public string Username { get; }
        public string Password { get; }
        public PasswordOption PasswordOption { get; }
    }
}

namespace Microsoft.Web.Services3.Design
{
    public abstract class PolicyAssertion { }

    public class UsernameOverTransportAssertion : PolicyAssertion { }

    public class Policy
    {
        public Policy(params PolicyAssertion[] assertions) { Assertions = new Collection<PolicyAssertion>(new System.Collections.Generic.List<PolicyAssertion>(assertions)); }

        public Collection<PolicyAssertion> Assertions { get; }
    }
}
