/*
 * Attaches SAML 2.0 assertions to outgoing WCF client requests and turns reply faults into
 * exceptions. SamlInspectorBehavior, applied to a client endpoint, adds a SamlMessageInspector
 * built from its three public fields. Before each send, the inspector uses Saml2Serializer to
 * write each assertion to XML and adds it as a message header. It then converts the whole message
 * to text and rewrites it with ordered string replacements: it strips the header wrapper, adds
 * saml: prefixes and wsu:Id attributes, swaps the addressing namespace and inserts a MessageID.
 * Finally it parses the text into a new message and sets its Action header.
 */
using System;
using System.Collections.Generic;
using System.IdentityModel.Tokens;
using System.IO;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.ServiceModel.Description;
using System.ServiceModel.Dispatcher;
using System.Xml;

public class SamlMessageInspector : IClientMessageInspector
{
    /// <summary>
    /// Assertions to send as headers; when null, no headers are added but the text rewriting still
    /// runs.
    /// </summary>
    List<Saml2Assertion> saml_assertions;
    string _action_ns;
    string _action;

    public SamlMessageInspector(List<Saml2Assertion> saml2Assertions, String action_ns, String action)
    {
        this.saml_assertions = saml2Assertions;
        _action = action;
        _action_ns = action_ns;

    }

    #region IClientMessageInspector Members
    /// <summary>
    /// Non-fault replies pass through unchanged; a fault reply is loaded as XML and thrown as an
    /// Exception carrying the text of its first faultstring element.
    /// </summary>
    void IClientMessageInspector.AfterReceiveReply(ref System.ServiceModel.Channels.Message reply, object correlationState)
    {
        if (reply.IsFault)
        {
            var a = reply.ToString();
            XmlDocument xm = new XmlDocument();
            xm.LoadXml(a);
            throw new Exception(xm.GetElementsByTagName("faultstring")[0].InnerText);
        }
    }

    object IClientMessageInspector.BeforeSendRequest(ref System.ServiceModel.Channels.Message request, System.ServiceModel.IClientChannel channel)
    {

        if (this.saml_assertions != null)
        {
            // One serializer instance writes every assertion in the list.
            Saml2Serializer s = new Saml2Serializer();

            foreach (Saml2Assertion assertion in this.saml_assertions)
            {
                var plaintext = string.Empty;
                using (StringWriter w = new StringWriter())
                {
                    // Omitting the declaration and allowing fragment output lets the written
                    // assertion load below as a single-root XmlDocument.
                    using (XmlWriter xw = XmlWriter.Create(w,
                        new XmlWriterSettings()
                        {
                            OmitXmlDeclaration = true,
                            ConformanceLevel = ConformanceLevel.Fragment
                        }))
                    {
                        s.WriteSaml2Assertion(xw, assertion);
                    }

                    XmlDocument doc = new XmlDocument();
                    doc.LoadXml(w.ToString());
                    var assertionAsXmlElement = doc.DocumentElement;
                    plaintext = w.ToString();
                    // The header element is named REMOVE in no namespace, and its wrapper tags are
                    // deleted from the text further down, so each assertion ends up directly
                    // inside the SOAP header. mustUnderstand is false.
                    request.Headers.Add(MessageHeader.CreateHeader("REMOVE", "", assertionAsXmlElement, false));



                }
            }

        }
        // Every step from here works on the message's text form, so each match depends on how
        // ToString formats the message, and the order of the replacements matters.
        String s1 = request.ToString();
        s1 = s1.Replace("<REMOVE>", "");
        s1 = s1.Replace("</REMOVE>", "");
        // Turns this one AuthnContextDeclRef value into empty AuthnContextDecl and
        // AuthenticatingAuthority elements, which are prefixed later.
        s1 = s1.Replace("<AuthnContextDeclRef>http://localhost/</AuthnContextDeclRef>", "<AuthnContextDecl/><AuthenticatingAuthority/>");
        // Deletes an Attribute named REMOVE with an empty value, matching its exact indentation.
        // It has to run before the Attribute prefixing, which would otherwise change the text it
        // looks for.
        s1 = s1.Replace("\r\n          <Attribute Name=\"REMOVE\">\r\n            <AttributeValue />\r\n          </Attribute>\r\n        ", "");

        // Any quoted "identity-assertion" value also gets a matching wsu:Id. For example,
        // ID="identity-assertion" becomes ID="identity-assertion" wsu:Id="identity-assertion" plus
        // the wsu namespace declaration, and the ID is later turned into saml:ID.
        s1 = s1.Replace(@"""identity-assertion""", @"""identity-assertion"" wsu:Id=""identity-assertion"" xmlns:wsu=""http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd""");
        s1 = s1.Replace(@"""authorization-assertion""", @"""authorization-assertion"" wsu:Id=""authorization-assertion"" xmlns:wsu=""http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd""");
        s1 = s1.Replace(@"""applicative-assertion""", @"""applicative-assertion"" wsu:Id=""applicative-assertion"" xsi:schemaLocation=""urn:oasis:names:tc:SAML:2.0:assertion saml-schema-assertion-2.0.xsd"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:wsu=""http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd""");

        // Declares the saml prefix on each Assertion start tag, which puts the prefixed elements
        // and attributes below in scope. These replacements apply to the whole message text, not
        // only to the assertions.
        s1 = s1.Replace("<Assertion ", "<saml:Assertion xmlns:saml=\"urn:oasis:names:tc:SAML:2.0:assertion\" ");
        s1 = s1.Replace("</Assertion>", "</saml:Assertion>");
        s1 = s1.Replace("<Issuer>", "<saml:Issuer>");
        s1 = s1.Replace("</Issuer>", "</saml:Issuer>");
        s1 = s1.Replace("<Subject>", "<saml:Subject>");
        s1 = s1.Replace("</Subject>", "</saml:Subject>");
        s1 = s1.Replace("<Conditions ", "<saml:Conditions ");
        s1 = s1.Replace("</Conditions>", "</saml:Conditions>");
        s1 = s1.Replace("<NameID>", "<saml:NameID>");
        s1 = s1.Replace("</NameID>", "</saml:NameID>");
        s1 = s1.Replace("<AuthnStatement ", "<saml:AuthnStatement ");
        s1 = s1.Replace("</AuthnStatement>", "</saml:AuthnStatement>");
        s1 = s1.Replace("<AuthnContext>", "<saml:AuthnContext>");
        s1 = s1.Replace("</AuthnContext>", "</saml:AuthnContext>");
        s1 = s1.Replace("<AuthnContextDecl>", "<saml:AuthnContextDecl>");
        s1 = s1.Replace("</AuthnContextDecl>", "</saml:AuthnContextDecl>");
        s1 = s1.Replace("<AuthenticatingAuthority>", "<saml:AuthenticatingAuthority>");
        s1 = s1.Replace("</AuthenticatingAuthority>", "</saml:AuthenticatingAuthority>");

        s1 = s1.Replace("<Attribute ", "<saml:Attribute ");
        s1 = s1.Replace("</Attribute>", "</saml:Attribute>");
        s1 = s1.Replace("<AttributeValue>", "<saml:AttributeValue>");
        s1 = s1.Replace("</AttributeValue>", "</saml:AttributeValue>");
        s1 = s1.Replace("<AuthzDecisionStatement ", "<saml:AuthzDecisionStatement ");
        s1 = s1.Replace("</AuthzDecisionStatement>", "</saml:AuthzDecisionStatement>");
        s1 = s1.Replace("<AttributeStatement>", "<saml:AttributeStatement>");
        s1 = s1.Replace("</AttributeStatement>", "</saml:AttributeStatement>");

        s1 = s1.Replace("<AuthnContextDecl/>", "<saml:AuthnContextDecl/>");
        s1 = s1.Replace("<AuthenticatingAuthority/>", "<saml:AuthenticatingAuthority/>");

        // Every attribute written with a leading space and ID=, IssueInstant= or Version= anywhere
        // in the message gets the saml prefix.
        s1 = s1.Replace(" ID=", " saml:ID=");
        s1 = s1.Replace(" IssueInstant=", " saml:IssueInstant=");
        s1 = s1.Replace(" Version=", " saml:Version=");
        // Replaces WCF's namespace for "no addressing" with the W3C 2005/08 WS-Addressing
        // namespace.
        s1 = s1.Replace("http://schemas.microsoft.com/ws/2005/05/addressing/none", "http://www.w3.org/2005/08/addressing");
        // Only an Action element whose namespace and text exactly match the configured values gets
        // the saml prefix. After this its closing tag no longer matches "</Action>".
        s1 = s1.Replace("<Action Namespace=\"" + _action_ns + "\">" + _action + "</Action>", "<saml:Action Namespace=\"" + _action_ns + "\">" + _action + "</saml:Action>");
        // Each remaining </Action> closing tag is followed by a MessageID. Guid.NewGuid runs once
        // per call, so all inserted IDs in one request are equal.
        s1 = s1.Replace("</Action>",
 "</Action><MessageID xmlns=\"http://www.w3.org/2005/08/addressing\" xmlns:u=\"http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd\">urn:uuid:" +
               Guid.NewGuid() + "</MessageID>");

        // The text is written to a memory stream, and the stream is rewound so the reader starts
        // at the first byte.
        MemoryStream stream = new MemoryStream();
        StreamWriter writer = new StreamWriter(stream);
        writer.Write(s1);
        writer.Flush();
        stream.Position = 0;

        // re-create message
        XmlReader xr = XmlReader.Create(stream);



        // Replacing the ref parameter makes WCF send the rebuilt message. It keeps the original
        // message version and allows headers of up to Int32.MaxValue bytes.
        request = System.ServiceModel.Channels.Message.CreateMessage(xr,
                      System.Int32.MaxValue,
                      request.Version);

        request.ToString();


        // The two values are joined with no separator. For example, "urn:svc:" and "Query" give
        // "urn:svc:Query".
        request.Headers.Action = _action_ns + _action;

        // No correlation state is needed, because AfterReceiveReply ignores it.
        return null;
    }
    #endregion

}

#region "SAML2 Serializer"
/// <summary>
/// Exposes the token handler's protected assertion writer. The constructor assigns a new
/// configuration so the handler has one before writing.
/// </summary>
public class Saml2Serializer : Saml2SecurityTokenHandler
{
    public Saml2Serializer()
    {
        this.Configuration = new SecurityTokenHandlerConfiguration();
    }



    public void WriteSaml2Assertion(XmlWriter writer, Saml2Assertion data)
    {
        this.WriteAssertion(writer, data);
    }
}
#endregion

#region "WCF Behaviour"
/// <summary>
/// The public fields are read only when ApplyClientBehavior runs, so they must be set before the
/// client channel is built. Each call adds a new inspector with the values current at that time.
/// The dispatch and binding hooks do nothing.
/// </summary>
public class SamlInspectorBehavior : IEndpointBehavior
{
    public List<Saml2Assertion> saml_assertions;
    public String action_ns;
    public String action;
    #region IEndpointBehavior Members

    void IEndpointBehavior.AddBindingParameters(ServiceEndpoint endpoint,
                                                BindingParameterCollection bindingParameters)
    {
    }

    void IEndpointBehavior.ApplyClientBehavior(ServiceEndpoint endpoint,
                                               ClientRuntime clientRuntime)
    {
        clientRuntime.MessageInspectors.Add(new SamlMessageInspector(this.saml_assertions, this.action_ns, this.action));


    }

    void IEndpointBehavior.ApplyDispatchBehavior(ServiceEndpoint endpoint,
                                                 EndpointDispatcher endpointDispatcher)
    {
    }

    void IEndpointBehavior.Validate(ServiceEndpoint endpoint)
    {
    }
    #endregion
}
#endregion
