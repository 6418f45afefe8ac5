// Stand-in for the SAML 2.0 token classes of System.IdentityModel (System.IdentityModel.Tokens.Saml2*),
// which Mono's System.IdentityModel.dll does not have. Only the members the program calls; the handler
// writes an assertion as SAML 2.0 XML (urn:oasis:names:tc:SAML:2.0:assertion) in the element order
// of the SAML 2.0 schema. SamlAccessDecision and SecurityTokenHandlerConfiguration are repeated here
// so that the program can see one consistent set of these names.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Globalization;
using System.Xml;

namespace System.IdentityModel.Tokens
{
    public enum SamlAccessDecision
    {
        Permit,
        Deny,
        Indeterminate
    }

    public class SecurityTokenHandlerConfiguration
    {
    }

    public class Saml2Id
    {
        public Saml2Id(string value)
        {
            // Only a null or empty value is refused here. System.IdentityModel's Saml2Id also
            // throws ArgumentException for a value that is not a valid XML NCName.
            if (string.IsNullOrEmpty(value)) throw new ArgumentNullException("value");
            Value = value;
        }

        public string Value { get; private set; }

        public override string ToString()
        {
            return Value;
        }
    }

    public class Saml2NameIdentifier
    {
        public Saml2NameIdentifier(string name)
        {
            // A null or empty name is kept here, while System.IdentityModel's Saml2NameIdentifier
            // refuses it with an exception.
            Value = name;
        }

        public string Value { get; set; }
    }

    public class Saml2Subject
    {
        public Saml2Subject(Saml2NameIdentifier nameId)
        {
            NameId = nameId;
        }

        public Saml2NameIdentifier NameId { get; set; }
    }

    public class Saml2Conditions
    {
        public DateTime? NotBefore { get; set; }
        /// <summary>
        /// The stub keeps both times as given and never compares them. System.IdentityModel's
        /// Saml2Conditions throws ArgumentException when NotOnOrAfter is not later than NotBefore.
        /// </summary>
        public DateTime? NotOnOrAfter { get; set; }
    }

    public abstract class Saml2Statement
    {
    }

    public class Saml2AuthenticationContext
    {
        public Uri ClassReference { get; set; }
        public Uri DeclarationReference { get; set; }
    }

    public class Saml2AuthenticationStatement : Saml2Statement
    {
        public Saml2AuthenticationStatement(Saml2AuthenticationContext authenticationContext, DateTime authenticationInstant)
        {
            AuthenticationContext = authenticationContext;
            AuthenticationInstant = authenticationInstant;
        }

        public Saml2AuthenticationContext AuthenticationContext { get; set; }
        public DateTime AuthenticationInstant { get; set; }
    }

    public class Saml2Action
    {
        public Saml2Action(string value, Uri actionNamespace)
        {
            // There are no argument checks here. System.IdentityModel's Saml2Action throws for a
            // null or empty value and for a null or relative namespace.
            Value = value;
            Namespace = actionNamespace;
        }

        public string Value { get; set; }
        public Uri Namespace { get; set; }
    }

    public class Saml2AuthorizationDecisionStatement : Saml2Statement
    {
        public Saml2AuthorizationDecisionStatement(Uri resource, SamlAccessDecision decision, IEnumerable<Saml2Action> actions)
        {
            Resource = resource;
            Decision = decision;
            Actions = new Collection<Saml2Action>(new List<Saml2Action>(actions));
        }

        public Uri Resource { get; set; }
        public SamlAccessDecision Decision { get; set; }
        public Collection<Saml2Action> Actions { get; private set; }
    }

    public class Saml2Attribute
    {
        public Saml2Attribute(string name)
        {
            Name = name;
            Values = new Collection<string>();
        }

        public Saml2Attribute(string name, string value) : this(name)
        {
            Values.Add(value);
        }

        public string Name { get; set; }
        public Uri NameFormat { get; set; }
        public Collection<string> Values { get; private set; }
    }

    public class Saml2AttributeStatement : Saml2Statement
    {
        public Saml2AttributeStatement()
        {
            Attributes = new Collection<Saml2Attribute>();
        }

        public Collection<Saml2Attribute> Attributes { get; private set; }
    }

    public class Saml2Assertion
    {
        public Saml2Assertion(Saml2NameIdentifier issuer)
        {
            // A null issuer is accepted here, unlike System.IdentityModel, whose constructor
            // throws ArgumentNullException for it.
            Issuer = issuer;
            Id = new Saml2Id("_" + Guid.NewGuid().ToString());
            IssueInstant = DateTime.UtcNow;
            Statements = new Collection<Saml2Statement>();
        }

        public Saml2Id Id { get; set; }
        public DateTime IssueInstant { get; set; }
        public Saml2NameIdentifier Issuer { get; set; }
        public Saml2Subject Subject { get; set; }
        public Saml2Conditions Conditions { get; set; }
        public Collection<Saml2Statement> Statements { get; private set; }
        public string Version { get { return "2.0"; } }
    }

    public class Saml2SecurityTokenHandler
    {
        private const string Ns = "urn:oasis:names:tc:SAML:2.0:assertion";

        public SecurityTokenHandlerConfiguration Configuration { get; set; }

        private static string Time(DateTime t)
        {
            return t.ToUniversalTime().ToString("yyyy-MM-ddTHH:mm:ss.fffZ", CultureInfo.InvariantCulture);
        }

        protected virtual void WriteAssertion(XmlWriter writer, Saml2Assertion data)
        {
            if (writer == null) throw new ArgumentNullException("writer");
            if (data == null) throw new ArgumentNullException("data");
            writer.WriteStartElement("Assertion", Ns);
            writer.WriteAttributeString("ID", data.Id.Value);
            writer.WriteAttributeString("IssueInstant", Time(data.IssueInstant));
            writer.WriteAttributeString("Version", data.Version);
            if (data.Issuer != null) writer.WriteElementString("Issuer", Ns, data.Issuer.Value);
            if (data.Subject != null)
            {
                writer.WriteStartElement("Subject", Ns);
                if (data.Subject.NameId != null) writer.WriteElementString("NameID", Ns, data.Subject.NameId.Value);
                writer.WriteEndElement();
            }
            if (data.Conditions != null)
            {
                writer.WriteStartElement("Conditions", Ns);
                if (data.Conditions.NotBefore.HasValue) writer.WriteAttributeString("NotBefore", Time(data.Conditions.NotBefore.Value));
                if (data.Conditions.NotOnOrAfter.HasValue) writer.WriteAttributeString("NotOnOrAfter", Time(data.Conditions.NotOnOrAfter.Value));
                writer.WriteEndElement();
            }
            foreach (var st in data.Statements)
            {
                var authn = st as Saml2AuthenticationStatement;
                var authz = st as Saml2AuthorizationDecisionStatement;
                var attrs = st as Saml2AttributeStatement;
                if (authn != null)
                {
                    writer.WriteStartElement("AuthnStatement", Ns);
                    writer.WriteAttributeString("AuthnInstant", Time(authn.AuthenticationInstant));
                    writer.WriteStartElement("AuthnContext", Ns);
                    var ctx = authn.AuthenticationContext;
                    if (ctx != null && ctx.ClassReference != null) writer.WriteElementString("AuthnContextClassRef", Ns, ctx.ClassReference.AbsoluteUri);
                    if (ctx != null && ctx.DeclarationReference != null) writer.WriteElementString("AuthnContextDeclRef", Ns, ctx.DeclarationReference.AbsoluteUri);
                    writer.WriteEndElement();
                    writer.WriteEndElement();
                }
                else if (authz != null)
                {
                    writer.WriteStartElement("AuthzDecisionStatement", Ns);
                    writer.WriteAttributeString("Decision", authz.Decision.ToString());
                    writer.WriteAttributeString("Resource", authz.Resource.OriginalString);
                    foreach (var a in authz.Actions)
                    {
                        writer.WriteStartElement("Action", Ns);
                        writer.WriteAttributeString("Namespace", a.Namespace.OriginalString);
                        writer.WriteString(a.Value);
                        writer.WriteEndElement();
                    }
                    writer.WriteEndElement();
                }
                else if (attrs != null)
                {
                    writer.WriteStartElement("AttributeStatement", Ns);
                    foreach (var at in attrs.Attributes)
                    {
                        writer.WriteStartElement("Attribute", Ns);
                        writer.WriteAttributeString("Name", at.Name);
                        if (at.NameFormat != null) writer.WriteAttributeString("NameFormat", at.NameFormat.OriginalString);
                        foreach (var v in at.Values)
                        {
                            // A null value gives an empty AttributeValue here, the same as an
                            // empty string. The System.IdentityModel handler instead writes a null
                            // value with xsi:nil set to true.
                            if (string.IsNullOrEmpty(v)) { writer.WriteStartElement("AttributeValue", Ns); writer.WriteEndElement(); }
                            else writer.WriteElementString("AttributeValue", Ns, v);
                        }
                        writer.WriteEndElement();
                    }
                    writer.WriteEndElement();
                }
            }
            writer.WriteEndElement();
        }
    }
}
