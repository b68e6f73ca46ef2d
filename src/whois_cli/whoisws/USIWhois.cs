/*
 * Calls a remote SOAP service's GetWhois operation on behalf of the command-line tool. The
 * constructor picks the endpoint URL once, from configuration or a local default. GetWhois sends
 * the domain and agent ID and waits for the reply. BeginGetWhois and EndGetWhois do the same call
 * asynchronously, and both paths return the first result as a string.
 */
namespace whois_cli.whoisws {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    
    
    /// <remarks/>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="USIWhoisSoap", Namespace="http://ws.alvoto.net/whois")]
    public class USIWhois : System.Web.Services.Protocols.SoapHttpClientProtocol {
        /// <remarks/>
        public USIWhois() {
            string urlSetting = System.Configuration.ConfigurationSettings.AppSettings["whois_cli.whoisws.USIWhois"];
            // A present setting wins, even an empty one; only a missing key falls back to the
            // local address.
            if ((urlSetting != null)) {
                this.Url = (urlSetting + "");
            }
            else {
                this.Url = "http://localhost/whois/whois.asmx";
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.alvoto.net/whois/GetWhois", RequestNamespace="http://ws.alvoto.net/whois", ResponseNamespace="http://ws.alvoto.net/whois", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetWhois(string sDomain, string sAgentID) {
            // The array order must match the operation's parameters: domain first, then agent ID.
            object[] results = this.Invoke("GetWhois", new object[] {
                        sDomain,
                        sAgentID});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetWhois(string sDomain, string sAgentID, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetWhois", new object[] {
                        sDomain,
                        sAgentID}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetWhois(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            // Pass the IAsyncResult returned by BeginGetWhois; the result is unpacked the same way
            // as in GetWhois.
            return ((string)(results[0]));
        }
    }
}
