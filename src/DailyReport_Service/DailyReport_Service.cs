/*
 * A SOAP client for one web method, ERP2BW. The constructor builds the endpoint URL from the host
 * it is given. ERP2BW sends cProfit and five byte arrays, each as a base64 element, in one wrapped
 * document-literal request, and returns the service's string reply. The call blocks until the
 * reply arrives.
 */
namespace DailyReport.DailyReport_Service {
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;


    /// <remarks>The daily-report upload service: ERP2BW answers "1" on success, else "code|text".</remarks>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="DailyReport_ServiceSoap", Namespace="http://www.RallaLia.net.cn")]
    public class DailyReport_Service : System.Web.Services.Protocols.SoapHttpClientProtocol {

        /// <remarks/>
        public DailyReport_Service(string ip) {
            // ip is inserted as is between the scheme and the fixed path, so it may carry a port,
            // as in host:8080; the scheme is always plain http.
            this.Url = "http://" + ip + "/DailyReport_Service/DailyReport_Service.asmx";
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/ERP2BW", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string ERP2BW(string cProfit, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] byFile, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] byFile_ren, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] byFile_df, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] byFile_cl, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] byFile_column) {
            // Invoke serialises the arguments in this order under the parameter names, so both
            // must match the service's method. It throws a SoapException when the service answers
            // with a SOAP fault, and a WebException when the host cannot be reached.
            object[] results = this.Invoke("ERP2BW", new object[] {
                        cProfit,
                        byFile,
                        byFile_ren,
                        byFile_df,
                        byFile_cl,
                        byFile_column});
            // The first result is the method's return value, cast to string.
            return ((string)(results[0]));
        }
    }
}
