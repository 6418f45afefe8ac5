using System;
using System.ServiceModel;

namespace PridaLix
{
    /// <summary>
    /// Builds the client of a SIST service (AAA, AAGC, CVP): SOAP 1.1 over HTTP, address from the
    /// library's settings (SISTBaseUrl + service name). Operator and application travel in the body.
    /// </summary>
    internal static class BaseInteropService<TClient, TChannel>
        where TClient : ClientBase<TChannel>
        where TChannel : class
    {
        public static TClient GetProxy(string cf)
        {
            return (TClient)Activator.CreateInstance(typeof(TClient), CreateBinding(), CreateAddress());
        }

        internal static BasicHttpBinding CreateBinding()
        {
            BasicHttpBinding binding = new BasicHttpBinding();
            binding.MaxReceivedMessageSize = int.MaxValue;
            binding.MaxBufferSize = int.MaxValue;
            binding.ReaderQuotas.MaxStringContentLength = int.MaxValue;
            binding.ReaderQuotas.MaxArrayLength = int.MaxValue;
            if (Properties.Settings.Default.SISTBaseUrl.StartsWith("https", StringComparison.OrdinalIgnoreCase))
                binding.Security.Mode = BasicHttpSecurityMode.Transport;
            return binding;
        }

        internal static EndpointAddress CreateAddress()
        {
            // The contract name without the interface "I": IGestoreConsenso gives GestoreConsenso,
            // while AAA, AAGC and CVP stay as they are.
            string name = typeof(TChannel).Name;
            if (name.Length > 2 && name[0] == 'I' && char.IsUpper(name[1]) && char.IsLower(name[2]))
                name = name.Substring(1);
            string baseUrl = Properties.Settings.Default.SISTBaseUrl;
            if (!baseUrl.EndsWith("/"))
                baseUrl += "/";
            return new EndpointAddress(baseUrl + name);
        }
    }

    /// <summary>
    /// Builds the client of an FSE service (GestoreConsenso, Document). The caller adds the SAML
    /// assertions (SamlInspectorBehavior) to the endpoint.
    /// </summary>
    internal static class BaseInteropServiceFSE<TClient, TChannel>
        where TClient : ClientBase<TChannel>
        where TChannel : class
    {
        public static TClient GetProxy(string cf)
        {
            return BaseInteropService<TClient, TChannel>.GetProxy(cf);
        }
    }
}
