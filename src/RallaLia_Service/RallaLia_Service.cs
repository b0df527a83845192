namespace DailyReport.RallaLia_Service {
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;
    using System.Data;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="RallaLia_ServiceSoap", Namespace="http://www.RallaLia.net.cn")]
    public class RallaLia_Service : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback RallaLiaOperationCompleted;
        
        private System.Threading.SendOrPostCallback TestConnectOperationCompleted;
        
        private System.Threading.SendOrPostCallback SerData_CostOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitReport_CostOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitTableOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitReportFileOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitTable_ZGSOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitReportFile_ZGSOperationCompleted;
        
        private System.Threading.SendOrPostCallback SerData2OperationCompleted;
        
        private System.Threading.SendOrPostCallback SelectDataOperationCompleted;
        
        private System.Threading.SendOrPostCallback IsReportedOperationCompleted;
        
        private System.Threading.SendOrPostCallback IsReported2OperationCompleted;
        
        private System.Threading.SendOrPostCallback IsReported3OperationCompleted;
        
        private System.Threading.SendOrPostCallback UploadData_DayOperationCompleted;
        
        private System.Threading.SendOrPostCallback getTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback getBGBaseTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback getFinanceTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback getCompInnerTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback getAccSubjMappingTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback getQualityTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback getSBJGTypeTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback getBaseDeptTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback getDailyReportTablesOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetReportStatusOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetReportStatus2OperationCompleted;
        
        private System.Threading.SendOrPostCallback UploadReportFromWebSite2OperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitReport2OperationCompleted;
        
        private System.Threading.SendOrPostCallback GetNewDataOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetAllLiaoHaoOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitProductOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitFeiLiaoOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitCaiLiaoOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitProduct_TPMOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitProduct_PlanCompOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitProduct_MateUtilOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitProduct_JISOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitProduct_MateWarnOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitProduct_Day_RPTOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitProduct_EfficOperationCompleted;
        
        private System.Threading.SendOrPostCallback getFLNameOperationCompleted;
        
        private System.Threading.SendOrPostCallback SendMailsOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitERPVersionOperationCompleted;
        
        private System.Threading.SendOrPostCallback SubmitNCLogOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetAgingStatusOperationCompleted;
        
        private System.Threading.SendOrPostCallback SaveAgingOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetChanZhiStatusOperationCompleted;
        
        private System.Threading.SendOrPostCallback SaveChanZhiOperationCompleted;

        private System.Threading.SendOrPostCallback GetDRLastUpdateDateOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        /// <remarks/>
        public RallaLia_Service() {
            this.Url = global::DailyReport.Properties.Settings.Default.DailyReport_RallaLia_Service_RallaLia_Service;
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public RallaLia_Service(string ip) {
            this.Url = "https://" + ip + "/RallaLia_Service/RallaLia_Service.asmx";
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public event RallaLiaCompletedEventHandler RallaLiaCompleted;
        
        /// <remarks/>
        public event TestConnectCompletedEventHandler TestConnectCompleted;
        
        /// <remarks/>
        public event SerData_CostCompletedEventHandler SerData_CostCompleted;
        
        /// <remarks/>
        public event SubmitReport_CostCompletedEventHandler SubmitReport_CostCompleted;
        
        /// <remarks/>
        public event SubmitTableCompletedEventHandler SubmitTableCompleted;
        
        /// <remarks/>
        public event SubmitReportFileCompletedEventHandler SubmitReportFileCompleted;
        
        /// <remarks/>
        public event SubmitTable_ZGSCompletedEventHandler SubmitTable_ZGSCompleted;
        
        /// <remarks/>
        public event SubmitReportFile_ZGSCompletedEventHandler SubmitReportFile_ZGSCompleted;
        
        /// <remarks/>
        public event SerData2CompletedEventHandler SerData2Completed;
        
        /// <remarks/>
        public event SelectDataCompletedEventHandler SelectDataCompleted;
        
        /// <remarks/>
        public event IsReportedCompletedEventHandler IsReportedCompleted;
        
        /// <remarks/>
        public event IsReported2CompletedEventHandler IsReported2Completed;
        
        /// <remarks/>
        public event IsReported3CompletedEventHandler IsReported3Completed;
        
        /// <remarks/>
        public event UploadData_DayCompletedEventHandler UploadData_DayCompleted;
        
        /// <remarks/>
        public event getTablesCompletedEventHandler getTablesCompleted;
        
        /// <remarks/>
        public event getBGBaseTablesCompletedEventHandler getBGBaseTablesCompleted;
        
        /// <remarks/>
        public event getFinanceTablesCompletedEventHandler getFinanceTablesCompleted;
        
        /// <remarks/>
        public event getCompInnerTablesCompletedEventHandler getCompInnerTablesCompleted;
        
        /// <remarks/>
        public event getAccSubjMappingTablesCompletedEventHandler getAccSubjMappingTablesCompleted;
        
        /// <remarks/>
        public event getQualityTablesCompletedEventHandler getQualityTablesCompleted;
        
        /// <remarks/>
        public event getSBJGTypeTablesCompletedEventHandler getSBJGTypeTablesCompleted;
        
        /// <remarks/>
        public event getBaseDeptTablesCompletedEventHandler getBaseDeptTablesCompleted;
        
        /// <remarks/>
        public event getDailyReportTablesCompletedEventHandler getDailyReportTablesCompleted;
        
        /// <remarks/>
        public event GetReportStatusCompletedEventHandler GetReportStatusCompleted;
        
        /// <remarks/>
        public event GetReportStatus2CompletedEventHandler GetReportStatus2Completed;
        
        /// <remarks/>
        public event UploadReportFromWebSite2CompletedEventHandler UploadReportFromWebSite2Completed;
        
        /// <remarks/>
        public event SubmitReport2CompletedEventHandler SubmitReport2Completed;
        
        /// <remarks/>
        public event GetNewDataCompletedEventHandler GetNewDataCompleted;
        
        /// <remarks/>
        public event GetAllLiaoHaoCompletedEventHandler GetAllLiaoHaoCompleted;
        
        /// <remarks/>
        public event SubmitProductCompletedEventHandler SubmitProductCompleted;
        
        /// <remarks/>
        public event SubmitFeiLiaoCompletedEventHandler SubmitFeiLiaoCompleted;
        
        /// <remarks/>
        public event SubmitCaiLiaoCompletedEventHandler SubmitCaiLiaoCompleted;
        
        /// <remarks/>
        public event SubmitProduct_TPMCompletedEventHandler SubmitProduct_TPMCompleted;
        
        /// <remarks/>
        public event SubmitProduct_PlanCompCompletedEventHandler SubmitProduct_PlanCompCompleted;
        
        /// <remarks/>
        public event SubmitProduct_MateUtilCompletedEventHandler SubmitProduct_MateUtilCompleted;
        
        /// <remarks/>
        public event SubmitProduct_JISCompletedEventHandler SubmitProduct_JISCompleted;
        
        /// <remarks/>
        public event SubmitProduct_MateWarnCompletedEventHandler SubmitProduct_MateWarnCompleted;
        
        /// <remarks/>
        public event SubmitProduct_Day_RPTCompletedEventHandler SubmitProduct_Day_RPTCompleted;
        
        /// <remarks/>
        public event SubmitProduct_EfficCompletedEventHandler SubmitProduct_EfficCompleted;
        
        /// <remarks/>
        public event getFLNameCompletedEventHandler getFLNameCompleted;
        
        /// <remarks/>
        public event SendMailsCompletedEventHandler SendMailsCompleted;
        
        /// <remarks/>
        public event SubmitERPVersionCompletedEventHandler SubmitERPVersionCompleted;
        
        /// <remarks/>
        public event SubmitNCLogCompletedEventHandler SubmitNCLogCompleted;
        
        /// <remarks/>
        public event GetAgingStatusCompletedEventHandler GetAgingStatusCompleted;
        
        /// <remarks/>
        public event SaveAgingCompletedEventHandler SaveAgingCompleted;
        
        /// <remarks/>
        public event GetChanZhiStatusCompletedEventHandler GetChanZhiStatusCompleted;
        
        /// <remarks/>
        public event SaveChanZhiCompletedEventHandler SaveChanZhiCompleted;

        /// <remarks/>
        public event GetDRLastUpdateDateCompletedEventHandler GetDRLastUpdateDateCompleted;
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/RallaLia", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string RallaLia() {
            object[] results = this.Invoke("RallaLia", new object[0]);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginRallaLia(System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("RallaLia", new object[0], callback, asyncState);
        }
        
        /// <remarks/>
        public string EndRallaLia(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void RallaLiaAsync() {
            this.RallaLiaAsync(null);
        }
        
        /// <remarks/>
        public void RallaLiaAsync(object userState) {
            if ((this.RallaLiaOperationCompleted == null)) {
                this.RallaLiaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnRallaLiaOperationCompleted);
            }
            this.InvokeAsync("RallaLia", new object[0], this.RallaLiaOperationCompleted, userState);
        }
        
        private void OnRallaLiaOperationCompleted(object arg) {
            if ((this.RallaLiaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.RallaLiaCompleted(this, new RallaLiaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/TestConnect", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string TestConnect() {
            object[] results = this.Invoke("TestConnect", new object[0]);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginTestConnect(System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("TestConnect", new object[0], callback, asyncState);
        }
        
        /// <remarks/>
        public string EndTestConnect(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void TestConnectAsync() {
            this.TestConnectAsync(null);
        }
        
        /// <remarks/>
        public void TestConnectAsync(object userState) {
            if ((this.TestConnectOperationCompleted == null)) {
                this.TestConnectOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTestConnectOperationCompleted);
            }
            this.InvokeAsync("TestConnect", new object[0], this.TestConnectOperationCompleted, userState);
        }
        
        private void OnTestConnectOperationCompleted(object arg) {
            if ((this.TestConnectCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TestConnectCompleted(this, new TestConnectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SerData_Cost", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SerData_Cost(string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            object[] results = this.Invoke("SerData_Cost", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSerData_Cost(string UserName, string UserPwd, string CompName, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SerData_Cost", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSerData_Cost(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SerData_CostAsync(string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            this.SerData_CostAsync(UserName, UserPwd, CompName, ds, null);
        }
        
        /// <remarks/>
        public void SerData_CostAsync(string UserName, string UserPwd, string CompName, System.Data.DataSet ds, object userState) {
            if ((this.SerData_CostOperationCompleted == null)) {
                this.SerData_CostOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSerData_CostOperationCompleted);
            }
            this.InvokeAsync("SerData_Cost", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, this.SerData_CostOperationCompleted, userState);
        }
        
        private void OnSerData_CostOperationCompleted(object arg) {
            if ((this.SerData_CostCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SerData_CostCompleted(this, new SerData_CostCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitReport_Cost", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitReport_Cost(string UserName, string UserPwd, string CompName, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] bData) {
            object[] results = this.Invoke("SubmitReport_Cost", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        bData});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitReport_Cost(string UserName, string UserPwd, string CompName, byte[] bData, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitReport_Cost", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        bData}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitReport_Cost(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitReport_CostAsync(string UserName, string UserPwd, string CompName, byte[] bData) {
            this.SubmitReport_CostAsync(UserName, UserPwd, CompName, bData, null);
        }
        
        /// <remarks/>
        public void SubmitReport_CostAsync(string UserName, string UserPwd, string CompName, byte[] bData, object userState) {
            if ((this.SubmitReport_CostOperationCompleted == null)) {
                this.SubmitReport_CostOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitReport_CostOperationCompleted);
            }
            this.InvokeAsync("SubmitReport_Cost", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        bData}, this.SubmitReport_CostOperationCompleted, userState);
        }
        
        private void OnSubmitReport_CostOperationCompleted(object arg) {
            if ((this.SubmitReport_CostCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitReport_CostCompleted(this, new SubmitReport_CostCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitTable", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitTable(string UserName, string UserPwd, string CompName, string sMonth, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitTable", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitTable(string UserName, string UserPwd, string CompName, string sMonth, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitTable", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitTable(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitTableAsync(string UserName, string UserPwd, string CompName, string sMonth, System.Data.DataSet ds) {
            this.SubmitTableAsync(UserName, UserPwd, CompName, sMonth, ds, null);
        }
        
        /// <remarks/>
        public void SubmitTableAsync(string UserName, string UserPwd, string CompName, string sMonth, System.Data.DataSet ds, object userState) {
            if ((this.SubmitTableOperationCompleted == null)) {
                this.SubmitTableOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitTableOperationCompleted);
            }
            this.InvokeAsync("SubmitTable", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        ds}, this.SubmitTableOperationCompleted, userState);
        }
        
        private void OnSubmitTableOperationCompleted(object arg) {
            if ((this.SubmitTableCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitTableCompleted(this, new SubmitTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitReportFile", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitReportFile(string UserName, string UserPwd, string CompName, string sMonth, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] bData) {
            object[] results = this.Invoke("SubmitReportFile", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        bData});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitReportFile(string UserName, string UserPwd, string CompName, string sMonth, byte[] bData, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitReportFile", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        bData}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitReportFile(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitReportFileAsync(string UserName, string UserPwd, string CompName, string sMonth, byte[] bData) {
            this.SubmitReportFileAsync(UserName, UserPwd, CompName, sMonth, bData, null);
        }
        
        /// <remarks/>
        public void SubmitReportFileAsync(string UserName, string UserPwd, string CompName, string sMonth, byte[] bData, object userState) {
            if ((this.SubmitReportFileOperationCompleted == null)) {
                this.SubmitReportFileOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitReportFileOperationCompleted);
            }
            this.InvokeAsync("SubmitReportFile", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        bData}, this.SubmitReportFileOperationCompleted, userState);
        }
        
        private void OnSubmitReportFileOperationCompleted(object arg) {
            if ((this.SubmitReportFileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitReportFileCompleted(this, new SubmitReportFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitTable_ZGS", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitTable_ZGS(string uCompName, string UserName, string UserPwd, string CompName, string sMonth, System.Data.DataSet ds, string iIndex) {
            object[] results = this.Invoke("SubmitTable_ZGS", new object[] {
                        uCompName,
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        ds,
                        iIndex});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitTable_ZGS(string uCompName, string UserName, string UserPwd, string CompName, string sMonth, System.Data.DataSet ds, string iIndex, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitTable_ZGS", new object[] {
                        uCompName,
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        ds,
                        iIndex}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitTable_ZGS(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitTable_ZGSAsync(string uCompName, string UserName, string UserPwd, string CompName, string sMonth, System.Data.DataSet ds, string iIndex) {
            this.SubmitTable_ZGSAsync(uCompName, UserName, UserPwd, CompName, sMonth, ds, iIndex, null);
        }
        
        /// <remarks/>
        public void SubmitTable_ZGSAsync(string uCompName, string UserName, string UserPwd, string CompName, string sMonth, System.Data.DataSet ds, string iIndex, object userState) {
            if ((this.SubmitTable_ZGSOperationCompleted == null)) {
                this.SubmitTable_ZGSOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitTable_ZGSOperationCompleted);
            }
            this.InvokeAsync("SubmitTable_ZGS", new object[] {
                        uCompName,
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        ds,
                        iIndex}, this.SubmitTable_ZGSOperationCompleted, userState);
        }
        
        private void OnSubmitTable_ZGSOperationCompleted(object arg) {
            if ((this.SubmitTable_ZGSCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitTable_ZGSCompleted(this, new SubmitTable_ZGSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitReportFile_ZGS", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitReportFile_ZGS(string uCompName, string UserName, string UserPwd, string CompName, string sMonth, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] bData) {
            object[] results = this.Invoke("SubmitReportFile_ZGS", new object[] {
                        uCompName,
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        bData});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitReportFile_ZGS(string uCompName, string UserName, string UserPwd, string CompName, string sMonth, byte[] bData, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitReportFile_ZGS", new object[] {
                        uCompName,
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        bData}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitReportFile_ZGS(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitReportFile_ZGSAsync(string uCompName, string UserName, string UserPwd, string CompName, string sMonth, byte[] bData) {
            this.SubmitReportFile_ZGSAsync(uCompName, UserName, UserPwd, CompName, sMonth, bData, null);
        }
        
        /// <remarks/>
        public void SubmitReportFile_ZGSAsync(string uCompName, string UserName, string UserPwd, string CompName, string sMonth, byte[] bData, object userState) {
            if ((this.SubmitReportFile_ZGSOperationCompleted == null)) {
                this.SubmitReportFile_ZGSOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitReportFile_ZGSOperationCompleted);
            }
            this.InvokeAsync("SubmitReportFile_ZGS", new object[] {
                        uCompName,
                        UserName,
                        UserPwd,
                        CompName,
                        sMonth,
                        bData}, this.SubmitReportFile_ZGSOperationCompleted, userState);
        }
        
        private void OnSubmitReportFile_ZGSOperationCompleted(object arg) {
            if ((this.SubmitReportFile_ZGSCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitReportFile_ZGSCompleted(this, new SubmitReportFile_ZGSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SerData2", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SerData2(string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            object[] results = this.Invoke("SerData2", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSerData2(string UserName, string UserPwd, string CompName, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SerData2", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSerData2(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SerData2Async(string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            this.SerData2Async(UserName, UserPwd, CompName, ds, null);
        }
        
        /// <remarks/>
        public void SerData2Async(string UserName, string UserPwd, string CompName, System.Data.DataSet ds, object userState) {
            if ((this.SerData2OperationCompleted == null)) {
                this.SerData2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnSerData2OperationCompleted);
            }
            this.InvokeAsync("SerData2", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, this.SerData2OperationCompleted, userState);
        }
        
        private void OnSerData2OperationCompleted(object arg) {
            if ((this.SerData2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SerData2Completed(this, new SerData2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SelectData", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SelectData(string UserName, string UserPwd, string imonth, string CompName) {
            object[] results = this.Invoke("SelectData", new object[] {
                        UserName,
                        UserPwd,
                        imonth,
                        CompName});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSelectData(string UserName, string UserPwd, string imonth, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SelectData", new object[] {
                        UserName,
                        UserPwd,
                        imonth,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSelectData(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SelectDataAsync(string UserName, string UserPwd, string imonth, string CompName) {
            this.SelectDataAsync(UserName, UserPwd, imonth, CompName, null);
        }
        
        /// <remarks/>
        public void SelectDataAsync(string UserName, string UserPwd, string imonth, string CompName, object userState) {
            if ((this.SelectDataOperationCompleted == null)) {
                this.SelectDataOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSelectDataOperationCompleted);
            }
            this.InvokeAsync("SelectData", new object[] {
                        UserName,
                        UserPwd,
                        imonth,
                        CompName}, this.SelectDataOperationCompleted, userState);
        }
        
        private void OnSelectDataOperationCompleted(object arg) {
            if ((this.SelectDataCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SelectDataCompleted(this, new SelectDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/IsReported", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string IsReported(string UserName, string UserPwd, string imonth, string CompName) {
            object[] results = this.Invoke("IsReported", new object[] {
                        UserName,
                        UserPwd,
                        imonth,
                        CompName});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginIsReported(string UserName, string UserPwd, string imonth, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("IsReported", new object[] {
                        UserName,
                        UserPwd,
                        imonth,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndIsReported(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void IsReportedAsync(string UserName, string UserPwd, string imonth, string CompName) {
            this.IsReportedAsync(UserName, UserPwd, imonth, CompName, null);
        }
        
        /// <remarks/>
        public void IsReportedAsync(string UserName, string UserPwd, string imonth, string CompName, object userState) {
            if ((this.IsReportedOperationCompleted == null)) {
                this.IsReportedOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsReportedOperationCompleted);
            }
            this.InvokeAsync("IsReported", new object[] {
                        UserName,
                        UserPwd,
                        imonth,
                        CompName}, this.IsReportedOperationCompleted, userState);
        }
        
        private void OnIsReportedOperationCompleted(object arg) {
            if ((this.IsReportedCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsReportedCompleted(this, new IsReportedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/IsReported2", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string IsReported2(string Type, string UserName, string UserPwd, string imonth, string CompName, string reportcode) {
            object[] results = this.Invoke("IsReported2", new object[] {
                        Type,
                        UserName,
                        UserPwd,
                        imonth,
                        CompName,
                        reportcode});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginIsReported2(string Type, string UserName, string UserPwd, string imonth, string CompName, string reportcode, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("IsReported2", new object[] {
                        Type,
                        UserName,
                        UserPwd,
                        imonth,
                        CompName,
                        reportcode}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndIsReported2(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void IsReported2Async(string Type, string UserName, string UserPwd, string imonth, string CompName, string reportcode) {
            this.IsReported2Async(Type, UserName, UserPwd, imonth, CompName, reportcode, null);
        }
        
        /// <remarks/>
        public void IsReported2Async(string Type, string UserName, string UserPwd, string imonth, string CompName, string reportcode, object userState) {
            if ((this.IsReported2OperationCompleted == null)) {
                this.IsReported2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsReported2OperationCompleted);
            }
            this.InvokeAsync("IsReported2", new object[] {
                        Type,
                        UserName,
                        UserPwd,
                        imonth,
                        CompName,
                        reportcode}, this.IsReported2OperationCompleted, userState);
        }
        
        private void OnIsReported2OperationCompleted(object arg) {
            if ((this.IsReported2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsReported2Completed(this, new IsReported2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/IsReported3", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string IsReported3(string Type, string UserName, string UserPwd, string imonth, string CompName, string reportcode) {
            object[] results = this.Invoke("IsReported3", new object[] {
                        Type,
                        UserName,
                        UserPwd,
                        imonth,
                        CompName,
                        reportcode});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginIsReported3(string Type, string UserName, string UserPwd, string imonth, string CompName, string reportcode, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("IsReported3", new object[] {
                        Type,
                        UserName,
                        UserPwd,
                        imonth,
                        CompName,
                        reportcode}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndIsReported3(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void IsReported3Async(string Type, string UserName, string UserPwd, string imonth, string CompName, string reportcode) {
            this.IsReported3Async(Type, UserName, UserPwd, imonth, CompName, reportcode, null);
        }
        
        /// <remarks/>
        public void IsReported3Async(string Type, string UserName, string UserPwd, string imonth, string CompName, string reportcode, object userState) {
            if ((this.IsReported3OperationCompleted == null)) {
                this.IsReported3OperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsReported3OperationCompleted);
            }
            this.InvokeAsync("IsReported3", new object[] {
                        Type,
                        UserName,
                        UserPwd,
                        imonth,
                        CompName,
                        reportcode}, this.IsReported3OperationCompleted, userState);
        }
        
        private void OnIsReported3OperationCompleted(object arg) {
            if ((this.IsReported3Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsReported3Completed(this, new IsReported3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/UploadData_Day", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string UploadData_Day(string companyFullName, string reportDay, System.Data.DataSet ds, string username2, string pwd2) {
            object[] results = this.Invoke("UploadData_Day", new object[] {
                        companyFullName,
                        reportDay,
                        ds,
                        username2,
                        pwd2});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginUploadData_Day(string companyFullName, string reportDay, System.Data.DataSet ds, string username2, string pwd2, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("UploadData_Day", new object[] {
                        companyFullName,
                        reportDay,
                        ds,
                        username2,
                        pwd2}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndUploadData_Day(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void UploadData_DayAsync(string companyFullName, string reportDay, System.Data.DataSet ds, string username2, string pwd2) {
            this.UploadData_DayAsync(companyFullName, reportDay, ds, username2, pwd2, null);
        }
        
        /// <remarks/>
        public void UploadData_DayAsync(string companyFullName, string reportDay, System.Data.DataSet ds, string username2, string pwd2, object userState) {
            if ((this.UploadData_DayOperationCompleted == null)) {
                this.UploadData_DayOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUploadData_DayOperationCompleted);
            }
            this.InvokeAsync("UploadData_Day", new object[] {
                        companyFullName,
                        reportDay,
                        ds,
                        username2,
                        pwd2}, this.UploadData_DayOperationCompleted, userState);
        }
        
        private void OnUploadData_DayOperationCompleted(object arg) {
            if ((this.UploadData_DayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UploadData_DayCompleted(this, new UploadData_DayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getTables(string UserName, string UserPwd, string CompName, bool ISSAP) {
            object[] results = this.Invoke("getTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ISSAP});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetTables(string UserName, string UserPwd, string CompName, bool ISSAP, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ISSAP}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getTablesAsync(string UserName, string UserPwd, string CompName, bool ISSAP) {
            this.getTablesAsync(UserName, UserPwd, CompName, ISSAP, null);
        }
        
        /// <remarks/>
        public void getTablesAsync(string UserName, string UserPwd, string CompName, bool ISSAP, object userState) {
            if ((this.getTablesOperationCompleted == null)) {
                this.getTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetTablesOperationCompleted);
            }
            this.InvokeAsync("getTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ISSAP}, this.getTablesOperationCompleted, userState);
        }
        
        private void OngetTablesOperationCompleted(object arg) {
            if ((this.getTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getTablesCompleted(this, new getTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getBGBaseTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getBGBaseTables(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getBGBaseTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetBGBaseTables(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getBGBaseTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetBGBaseTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getBGBaseTablesAsync(string UserName, string UserPwd, string CompName) {
            this.getBGBaseTablesAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getBGBaseTablesAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getBGBaseTablesOperationCompleted == null)) {
                this.getBGBaseTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetBGBaseTablesOperationCompleted);
            }
            this.InvokeAsync("getBGBaseTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getBGBaseTablesOperationCompleted, userState);
        }
        
        private void OngetBGBaseTablesOperationCompleted(object arg) {
            if ((this.getBGBaseTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getBGBaseTablesCompleted(this, new getBGBaseTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getFinanceTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getFinanceTables(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getFinanceTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetFinanceTables(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getFinanceTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetFinanceTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getFinanceTablesAsync(string UserName, string UserPwd, string CompName) {
            this.getFinanceTablesAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getFinanceTablesAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getFinanceTablesOperationCompleted == null)) {
                this.getFinanceTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetFinanceTablesOperationCompleted);
            }
            this.InvokeAsync("getFinanceTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getFinanceTablesOperationCompleted, userState);
        }
        
        private void OngetFinanceTablesOperationCompleted(object arg) {
            if ((this.getFinanceTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getFinanceTablesCompleted(this, new getFinanceTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getCompInnerTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getCompInnerTables(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getCompInnerTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetCompInnerTables(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getCompInnerTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetCompInnerTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getCompInnerTablesAsync(string UserName, string UserPwd, string CompName) {
            this.getCompInnerTablesAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getCompInnerTablesAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getCompInnerTablesOperationCompleted == null)) {
                this.getCompInnerTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetCompInnerTablesOperationCompleted);
            }
            this.InvokeAsync("getCompInnerTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getCompInnerTablesOperationCompleted, userState);
        }
        
        private void OngetCompInnerTablesOperationCompleted(object arg) {
            if ((this.getCompInnerTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getCompInnerTablesCompleted(this, new getCompInnerTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getAccSubjMappingTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getAccSubjMappingTables(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getAccSubjMappingTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetAccSubjMappingTables(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getAccSubjMappingTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetAccSubjMappingTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getAccSubjMappingTablesAsync(string UserName, string UserPwd, string CompName) {
            this.getAccSubjMappingTablesAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getAccSubjMappingTablesAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getAccSubjMappingTablesOperationCompleted == null)) {
                this.getAccSubjMappingTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetAccSubjMappingTablesOperationCompleted);
            }
            this.InvokeAsync("getAccSubjMappingTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getAccSubjMappingTablesOperationCompleted, userState);
        }
        
        private void OngetAccSubjMappingTablesOperationCompleted(object arg) {
            if ((this.getAccSubjMappingTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getAccSubjMappingTablesCompleted(this, new getAccSubjMappingTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getQualityTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getQualityTables(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getQualityTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetQualityTables(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getQualityTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetQualityTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getQualityTablesAsync(string UserName, string UserPwd, string CompName) {
            this.getQualityTablesAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getQualityTablesAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getQualityTablesOperationCompleted == null)) {
                this.getQualityTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetQualityTablesOperationCompleted);
            }
            this.InvokeAsync("getQualityTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getQualityTablesOperationCompleted, userState);
        }
        
        private void OngetQualityTablesOperationCompleted(object arg) {
            if ((this.getQualityTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getQualityTablesCompleted(this, new getQualityTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getSBJGTypeTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getSBJGTypeTables(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getSBJGTypeTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetSBJGTypeTables(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getSBJGTypeTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetSBJGTypeTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getSBJGTypeTablesAsync(string UserName, string UserPwd, string CompName) {
            this.getSBJGTypeTablesAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getSBJGTypeTablesAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getSBJGTypeTablesOperationCompleted == null)) {
                this.getSBJGTypeTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetSBJGTypeTablesOperationCompleted);
            }
            this.InvokeAsync("getSBJGTypeTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getSBJGTypeTablesOperationCompleted, userState);
        }
        
        private void OngetSBJGTypeTablesOperationCompleted(object arg) {
            if ((this.getSBJGTypeTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getSBJGTypeTablesCompleted(this, new getSBJGTypeTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getBaseDeptTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getBaseDeptTables(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getBaseDeptTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetBaseDeptTables(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getBaseDeptTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetBaseDeptTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getBaseDeptTablesAsync(string UserName, string UserPwd, string CompName) {
            this.getBaseDeptTablesAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getBaseDeptTablesAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getBaseDeptTablesOperationCompleted == null)) {
                this.getBaseDeptTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetBaseDeptTablesOperationCompleted);
            }
            this.InvokeAsync("getBaseDeptTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getBaseDeptTablesOperationCompleted, userState);
        }
        
        private void OngetBaseDeptTablesOperationCompleted(object arg) {
            if ((this.getBaseDeptTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getBaseDeptTablesCompleted(this, new getBaseDeptTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getDailyReportTables", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getDailyReportTables(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getDailyReportTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetDailyReportTables(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getDailyReportTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetDailyReportTables(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getDailyReportTablesAsync(string UserName, string UserPwd, string CompName) {
            this.getDailyReportTablesAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getDailyReportTablesAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getDailyReportTablesOperationCompleted == null)) {
                this.getDailyReportTablesOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetDailyReportTablesOperationCompleted);
            }
            this.InvokeAsync("getDailyReportTables", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getDailyReportTablesOperationCompleted, userState);
        }
        
        private void OngetDailyReportTablesOperationCompleted(object arg) {
            if ((this.getDailyReportTablesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getDailyReportTablesCompleted(this, new getDailyReportTablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/GetReportStatus", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet GetReportStatus(string strParam) {
            object[] results = this.Invoke("GetReportStatus", new object[] {
                        strParam});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetReportStatus(string strParam, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetReportStatus", new object[] {
                        strParam}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndGetReportStatus(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void GetReportStatusAsync(string strParam) {
            this.GetReportStatusAsync(strParam, null);
        }
        
        /// <remarks/>
        public void GetReportStatusAsync(string strParam, object userState) {
            if ((this.GetReportStatusOperationCompleted == null)) {
                this.GetReportStatusOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetReportStatusOperationCompleted);
            }
            this.InvokeAsync("GetReportStatus", new object[] {
                        strParam}, this.GetReportStatusOperationCompleted, userState);
        }
        
        private void OnGetReportStatusOperationCompleted(object arg) {
            if ((this.GetReportStatusCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetReportStatusCompleted(this, new GetReportStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/GetReportStatus2", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet GetReportStatus2(string strParam) {
            object[] results = this.Invoke("GetReportStatus2", new object[] {
                        strParam});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetReportStatus2(string strParam, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetReportStatus2", new object[] {
                        strParam}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndGetReportStatus2(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void GetReportStatus2Async(string strParam) {
            this.GetReportStatus2Async(strParam, null);
        }
        
        /// <remarks/>
        public void GetReportStatus2Async(string strParam, object userState) {
            if ((this.GetReportStatus2OperationCompleted == null)) {
                this.GetReportStatus2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetReportStatus2OperationCompleted);
            }
            this.InvokeAsync("GetReportStatus2", new object[] {
                        strParam}, this.GetReportStatus2OperationCompleted, userState);
        }
        
        private void OnGetReportStatus2OperationCompleted(object arg) {
            if ((this.GetReportStatus2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetReportStatus2Completed(this, new GetReportStatus2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/UploadReportFromWebSite2", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string UploadReportFromWebSite2(string strParam, System.Data.DataSet ds) {
            object[] results = this.Invoke("UploadReportFromWebSite2", new object[] {
                        strParam,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginUploadReportFromWebSite2(string strParam, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("UploadReportFromWebSite2", new object[] {
                        strParam,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndUploadReportFromWebSite2(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void UploadReportFromWebSite2Async(string strParam, System.Data.DataSet ds) {
            this.UploadReportFromWebSite2Async(strParam, ds, null);
        }
        
        /// <remarks/>
        public void UploadReportFromWebSite2Async(string strParam, System.Data.DataSet ds, object userState) {
            if ((this.UploadReportFromWebSite2OperationCompleted == null)) {
                this.UploadReportFromWebSite2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnUploadReportFromWebSite2OperationCompleted);
            }
            this.InvokeAsync("UploadReportFromWebSite2", new object[] {
                        strParam,
                        ds}, this.UploadReportFromWebSite2OperationCompleted, userState);
        }
        
        private void OnUploadReportFromWebSite2OperationCompleted(object arg) {
            if ((this.UploadReportFromWebSite2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UploadReportFromWebSite2Completed(this, new UploadReportFromWebSite2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitReport2", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitReport2(string UserName, string UserPwd, string CompName, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] bData) {
            object[] results = this.Invoke("SubmitReport2", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        bData});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitReport2(string UserName, string UserPwd, string CompName, byte[] bData, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitReport2", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        bData}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitReport2(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitReport2Async(string UserName, string UserPwd, string CompName, byte[] bData) {
            this.SubmitReport2Async(UserName, UserPwd, CompName, bData, null);
        }
        
        /// <remarks/>
        public void SubmitReport2Async(string UserName, string UserPwd, string CompName, byte[] bData, object userState) {
            if ((this.SubmitReport2OperationCompleted == null)) {
                this.SubmitReport2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitReport2OperationCompleted);
            }
            this.InvokeAsync("SubmitReport2", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        bData}, this.SubmitReport2OperationCompleted, userState);
        }
        
        private void OnSubmitReport2OperationCompleted(object arg) {
            if ((this.SubmitReport2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitReport2Completed(this, new SubmitReport2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/GetNewData", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet GetNewData(string beginDate, string beginDateMonth, string beginDateShould, string DateNow, System.Data.DataSet dsUsers) {
            object[] results = this.Invoke("GetNewData", new object[] {
                        beginDate,
                        beginDateMonth,
                        beginDateShould,
                        DateNow,
                        dsUsers});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetNewData(string beginDate, string beginDateMonth, string beginDateShould, string DateNow, System.Data.DataSet dsUsers, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetNewData", new object[] {
                        beginDate,
                        beginDateMonth,
                        beginDateShould,
                        DateNow,
                        dsUsers}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndGetNewData(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void GetNewDataAsync(string beginDate, string beginDateMonth, string beginDateShould, string DateNow, System.Data.DataSet dsUsers) {
            this.GetNewDataAsync(beginDate, beginDateMonth, beginDateShould, DateNow, dsUsers, null);
        }
        
        /// <remarks/>
        public void GetNewDataAsync(string beginDate, string beginDateMonth, string beginDateShould, string DateNow, System.Data.DataSet dsUsers, object userState) {
            if ((this.GetNewDataOperationCompleted == null)) {
                this.GetNewDataOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetNewDataOperationCompleted);
            }
            this.InvokeAsync("GetNewData", new object[] {
                        beginDate,
                        beginDateMonth,
                        beginDateShould,
                        DateNow,
                        dsUsers}, this.GetNewDataOperationCompleted, userState);
        }
        
        private void OnGetNewDataOperationCompleted(object arg) {
            if ((this.GetNewDataCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetNewDataCompleted(this, new GetNewDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/GetAllLiaoHao", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet GetAllLiaoHao(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("GetAllLiaoHao", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetAllLiaoHao(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetAllLiaoHao", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndGetAllLiaoHao(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void GetAllLiaoHaoAsync(string UserName, string UserPwd, string CompName) {
            this.GetAllLiaoHaoAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void GetAllLiaoHaoAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.GetAllLiaoHaoOperationCompleted == null)) {
                this.GetAllLiaoHaoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetAllLiaoHaoOperationCompleted);
            }
            this.InvokeAsync("GetAllLiaoHao", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.GetAllLiaoHaoOperationCompleted, userState);
        }
        
        private void OnGetAllLiaoHaoOperationCompleted(object arg) {
            if ((this.GetAllLiaoHaoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetAllLiaoHaoCompleted(this, new GetAllLiaoHaoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitProduct", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitProduct(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitProduct", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitProduct(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitProduct", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitProduct(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitProductAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitProductAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitProductAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitProductOperationCompleted == null)) {
                this.SubmitProductOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitProductOperationCompleted);
            }
            this.InvokeAsync("SubmitProduct", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitProductOperationCompleted, userState);
        }
        
        private void OnSubmitProductOperationCompleted(object arg) {
            if ((this.SubmitProductCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitProductCompleted(this, new SubmitProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitFeiLiao", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitFeiLiao(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitFeiLiao", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitFeiLiao(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitFeiLiao", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitFeiLiao(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitFeiLiaoAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitFeiLiaoAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitFeiLiaoAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitFeiLiaoOperationCompleted == null)) {
                this.SubmitFeiLiaoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitFeiLiaoOperationCompleted);
            }
            this.InvokeAsync("SubmitFeiLiao", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitFeiLiaoOperationCompleted, userState);
        }
        
        private void OnSubmitFeiLiaoOperationCompleted(object arg) {
            if ((this.SubmitFeiLiaoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitFeiLiaoCompleted(this, new SubmitFeiLiaoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitCaiLiao", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitCaiLiao(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitCaiLiao", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitCaiLiao(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitCaiLiao", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitCaiLiao(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitCaiLiaoAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitCaiLiaoAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitCaiLiaoAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitCaiLiaoOperationCompleted == null)) {
                this.SubmitCaiLiaoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitCaiLiaoOperationCompleted);
            }
            this.InvokeAsync("SubmitCaiLiao", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitCaiLiaoOperationCompleted, userState);
        }
        
        private void OnSubmitCaiLiaoOperationCompleted(object arg) {
            if ((this.SubmitCaiLiaoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitCaiLiaoCompleted(this, new SubmitCaiLiaoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitProduct_TPM", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitProduct_TPM(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitProduct_TPM", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitProduct_TPM(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitProduct_TPM", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitProduct_TPM(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitProduct_TPMAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitProduct_TPMAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitProduct_TPMAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitProduct_TPMOperationCompleted == null)) {
                this.SubmitProduct_TPMOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitProduct_TPMOperationCompleted);
            }
            this.InvokeAsync("SubmitProduct_TPM", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitProduct_TPMOperationCompleted, userState);
        }
        
        private void OnSubmitProduct_TPMOperationCompleted(object arg) {
            if ((this.SubmitProduct_TPMCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitProduct_TPMCompleted(this, new SubmitProduct_TPMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitProduct_PlanComp", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitProduct_PlanComp(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitProduct_PlanComp", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitProduct_PlanComp(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitProduct_PlanComp", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitProduct_PlanComp(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitProduct_PlanCompAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitProduct_PlanCompAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitProduct_PlanCompAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitProduct_PlanCompOperationCompleted == null)) {
                this.SubmitProduct_PlanCompOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitProduct_PlanCompOperationCompleted);
            }
            this.InvokeAsync("SubmitProduct_PlanComp", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitProduct_PlanCompOperationCompleted, userState);
        }
        
        private void OnSubmitProduct_PlanCompOperationCompleted(object arg) {
            if ((this.SubmitProduct_PlanCompCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitProduct_PlanCompCompleted(this, new SubmitProduct_PlanCompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitProduct_MateUtil", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitProduct_MateUtil(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitProduct_MateUtil", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitProduct_MateUtil(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitProduct_MateUtil", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitProduct_MateUtil(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitProduct_MateUtilAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitProduct_MateUtilAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitProduct_MateUtilAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitProduct_MateUtilOperationCompleted == null)) {
                this.SubmitProduct_MateUtilOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitProduct_MateUtilOperationCompleted);
            }
            this.InvokeAsync("SubmitProduct_MateUtil", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitProduct_MateUtilOperationCompleted, userState);
        }
        
        private void OnSubmitProduct_MateUtilOperationCompleted(object arg) {
            if ((this.SubmitProduct_MateUtilCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitProduct_MateUtilCompleted(this, new SubmitProduct_MateUtilCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitProduct_JIS", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitProduct_JIS(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitProduct_JIS", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitProduct_JIS(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitProduct_JIS", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitProduct_JIS(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitProduct_JISAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitProduct_JISAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitProduct_JISAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitProduct_JISOperationCompleted == null)) {
                this.SubmitProduct_JISOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitProduct_JISOperationCompleted);
            }
            this.InvokeAsync("SubmitProduct_JIS", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitProduct_JISOperationCompleted, userState);
        }
        
        private void OnSubmitProduct_JISOperationCompleted(object arg) {
            if ((this.SubmitProduct_JISCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitProduct_JISCompleted(this, new SubmitProduct_JISCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitProduct_MateWarn", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitProduct_MateWarn(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitProduct_MateWarn", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitProduct_MateWarn(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitProduct_MateWarn", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitProduct_MateWarn(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitProduct_MateWarnAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitProduct_MateWarnAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitProduct_MateWarnAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitProduct_MateWarnOperationCompleted == null)) {
                this.SubmitProduct_MateWarnOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitProduct_MateWarnOperationCompleted);
            }
            this.InvokeAsync("SubmitProduct_MateWarn", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitProduct_MateWarnOperationCompleted, userState);
        }
        
        private void OnSubmitProduct_MateWarnOperationCompleted(object arg) {
            if ((this.SubmitProduct_MateWarnCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitProduct_MateWarnCompleted(this, new SubmitProduct_MateWarnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitProduct_Day_RPT", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitProduct_Day_RPT(string bAuto, string UserName, string UserPwd, string CompName, string sDays, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitProduct_Day_RPT", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sDays,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitProduct_Day_RPT(string bAuto, string UserName, string UserPwd, string CompName, string sDays, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitProduct_Day_RPT", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sDays,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitProduct_Day_RPT(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitProduct_Day_RPTAsync(string bAuto, string UserName, string UserPwd, string CompName, string sDays, System.Data.DataSet ds) {
            this.SubmitProduct_Day_RPTAsync(bAuto, UserName, UserPwd, CompName, sDays, ds, null);
        }
        
        /// <remarks/>
        public void SubmitProduct_Day_RPTAsync(string bAuto, string UserName, string UserPwd, string CompName, string sDays, System.Data.DataSet ds, object userState) {
            if ((this.SubmitProduct_Day_RPTOperationCompleted == null)) {
                this.SubmitProduct_Day_RPTOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitProduct_Day_RPTOperationCompleted);
            }
            this.InvokeAsync("SubmitProduct_Day_RPT", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sDays,
                        ds}, this.SubmitProduct_Day_RPTOperationCompleted, userState);
        }
        
        private void OnSubmitProduct_Day_RPTOperationCompleted(object arg) {
            if ((this.SubmitProduct_Day_RPTCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitProduct_Day_RPTCompleted(this, new SubmitProduct_Day_RPTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitProduct_Effic", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitProduct_Effic(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitProduct_Effic", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitProduct_Effic(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitProduct_Effic", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitProduct_Effic(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitProduct_EfficAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds) {
            this.SubmitProduct_EfficAsync(bAuto, UserName, UserPwd, CompName, sBeginTime, sEndTime, ds, null);
        }
        
        /// <remarks/>
        public void SubmitProduct_EfficAsync(string bAuto, string UserName, string UserPwd, string CompName, string sBeginTime, string sEndTime, System.Data.DataSet ds, object userState) {
            if ((this.SubmitProduct_EfficOperationCompleted == null)) {
                this.SubmitProduct_EfficOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitProduct_EfficOperationCompleted);
            }
            this.InvokeAsync("SubmitProduct_Effic", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        sBeginTime,
                        sEndTime,
                        ds}, this.SubmitProduct_EfficOperationCompleted, userState);
        }
        
        private void OnSubmitProduct_EfficOperationCompleted(object arg) {
            if ((this.SubmitProduct_EfficCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitProduct_EfficCompleted(this, new SubmitProduct_EfficCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/getFLName", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet getFLName(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("getFLName", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BegingetFLName(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("getFLName", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndgetFLName(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void getFLNameAsync(string UserName, string UserPwd, string CompName) {
            this.getFLNameAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void getFLNameAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.getFLNameOperationCompleted == null)) {
                this.getFLNameOperationCompleted = new System.Threading.SendOrPostCallback(this.OngetFLNameOperationCompleted);
            }
            this.InvokeAsync("getFLName", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.getFLNameOperationCompleted, userState);
        }
        
        private void OngetFLNameOperationCompleted(object arg) {
            if ((this.getFLNameCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.getFLNameCompleted(this, new getFLNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SendMails", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string[] SendMails(string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            object[] results = this.Invoke("SendMails", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds});
            return ((string[])(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSendMails(string UserName, string UserPwd, string CompName, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SendMails", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string[] EndSendMails(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string[])(results[0]));
        }
        
        /// <remarks/>
        public void SendMailsAsync(string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            this.SendMailsAsync(UserName, UserPwd, CompName, ds, null);
        }
        
        /// <remarks/>
        public void SendMailsAsync(string UserName, string UserPwd, string CompName, System.Data.DataSet ds, object userState) {
            if ((this.SendMailsOperationCompleted == null)) {
                this.SendMailsOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSendMailsOperationCompleted);
            }
            this.InvokeAsync("SendMails", new object[] {
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, this.SendMailsOperationCompleted, userState);
        }
        
        private void OnSendMailsOperationCompleted(object arg) {
            if ((this.SendMailsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SendMailsCompleted(this, new SendMailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitERPVersion", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitERPVersion(string bAuto, string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitERPVersion", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitERPVersion(string bAuto, string UserName, string UserPwd, string CompName, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitERPVersion", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitERPVersion(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitERPVersionAsync(string bAuto, string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            this.SubmitERPVersionAsync(bAuto, UserName, UserPwd, CompName, ds, null);
        }
        
        /// <remarks/>
        public void SubmitERPVersionAsync(string bAuto, string UserName, string UserPwd, string CompName, System.Data.DataSet ds, object userState) {
            if ((this.SubmitERPVersionOperationCompleted == null)) {
                this.SubmitERPVersionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitERPVersionOperationCompleted);
            }
            this.InvokeAsync("SubmitERPVersion", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, this.SubmitERPVersionOperationCompleted, userState);
        }
        
        private void OnSubmitERPVersionOperationCompleted(object arg) {
            if ((this.SubmitERPVersionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitERPVersionCompleted(this, new SubmitERPVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SubmitNCLog", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SubmitNCLog(string bAuto, string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            object[] results = this.Invoke("SubmitNCLog", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSubmitNCLog(string bAuto, string UserName, string UserPwd, string CompName, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SubmitNCLog", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSubmitNCLog(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SubmitNCLogAsync(string bAuto, string UserName, string UserPwd, string CompName, System.Data.DataSet ds) {
            this.SubmitNCLogAsync(bAuto, UserName, UserPwd, CompName, ds, null);
        }
        
        /// <remarks/>
        public void SubmitNCLogAsync(string bAuto, string UserName, string UserPwd, string CompName, System.Data.DataSet ds, object userState) {
            if ((this.SubmitNCLogOperationCompleted == null)) {
                this.SubmitNCLogOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSubmitNCLogOperationCompleted);
            }
            this.InvokeAsync("SubmitNCLog", new object[] {
                        bAuto,
                        UserName,
                        UserPwd,
                        CompName,
                        ds}, this.SubmitNCLogOperationCompleted, userState);
        }
        
        private void OnSubmitNCLogOperationCompleted(object arg) {
            if ((this.SubmitNCLogCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SubmitNCLogCompleted(this, new SubmitNCLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/GetAgingStatus", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetAgingStatus(string CompCode, string UserName, string UserPwd, string beginmonth, string endmonth) {
            object[] results = this.Invoke("GetAgingStatus", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        beginmonth,
                        endmonth});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetAgingStatus(string CompCode, string UserName, string UserPwd, string beginmonth, string endmonth, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetAgingStatus", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        beginmonth,
                        endmonth}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetAgingStatus(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void GetAgingStatusAsync(string CompCode, string UserName, string UserPwd, string beginmonth, string endmonth) {
            this.GetAgingStatusAsync(CompCode, UserName, UserPwd, beginmonth, endmonth, null);
        }
        
        /// <remarks/>
        public void GetAgingStatusAsync(string CompCode, string UserName, string UserPwd, string beginmonth, string endmonth, object userState) {
            if ((this.GetAgingStatusOperationCompleted == null)) {
                this.GetAgingStatusOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetAgingStatusOperationCompleted);
            }
            this.InvokeAsync("GetAgingStatus", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        beginmonth,
                        endmonth}, this.GetAgingStatusOperationCompleted, userState);
        }
        
        private void OnGetAgingStatusOperationCompleted(object arg) {
            if ((this.GetAgingStatusCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetAgingStatusCompleted(this, new GetAgingStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SaveAging", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SaveAging(string CompCode, string UserName, string UserPwd, System.Data.DataSet ds) {
            object[] results = this.Invoke("SaveAging", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSaveAging(string CompCode, string UserName, string UserPwd, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SaveAging", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSaveAging(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SaveAgingAsync(string CompCode, string UserName, string UserPwd, System.Data.DataSet ds) {
            this.SaveAgingAsync(CompCode, UserName, UserPwd, ds, null);
        }
        
        /// <remarks/>
        public void SaveAgingAsync(string CompCode, string UserName, string UserPwd, System.Data.DataSet ds, object userState) {
            if ((this.SaveAgingOperationCompleted == null)) {
                this.SaveAgingOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSaveAgingOperationCompleted);
            }
            this.InvokeAsync("SaveAging", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        ds}, this.SaveAgingOperationCompleted, userState);
        }
        
        private void OnSaveAgingOperationCompleted(object arg) {
            if ((this.SaveAgingCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SaveAgingCompleted(this, new SaveAgingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/GetChanZhiStatus", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetChanZhiStatus(string CompCode, string UserName, string UserPwd, string beginmonth, string endmonth) {
            object[] results = this.Invoke("GetChanZhiStatus", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        beginmonth,
                        endmonth});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetChanZhiStatus(string CompCode, string UserName, string UserPwd, string beginmonth, string endmonth, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetChanZhiStatus", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        beginmonth,
                        endmonth}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetChanZhiStatus(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void GetChanZhiStatusAsync(string CompCode, string UserName, string UserPwd, string beginmonth, string endmonth) {
            this.GetChanZhiStatusAsync(CompCode, UserName, UserPwd, beginmonth, endmonth, null);
        }
        
        /// <remarks/>
        public void GetChanZhiStatusAsync(string CompCode, string UserName, string UserPwd, string beginmonth, string endmonth, object userState) {
            if ((this.GetChanZhiStatusOperationCompleted == null)) {
                this.GetChanZhiStatusOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetChanZhiStatusOperationCompleted);
            }
            this.InvokeAsync("GetChanZhiStatus", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        beginmonth,
                        endmonth}, this.GetChanZhiStatusOperationCompleted, userState);
        }
        
        private void OnGetChanZhiStatusOperationCompleted(object arg) {
            if ((this.GetChanZhiStatusCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetChanZhiStatusCompleted(this, new GetChanZhiStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/SaveChanZhi", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SaveChanZhi(string CompCode, string UserName, string UserPwd, System.Data.DataSet ds) {
            object[] results = this.Invoke("SaveChanZhi", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        ds});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSaveChanZhi(string CompCode, string UserName, string UserPwd, System.Data.DataSet ds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SaveChanZhi", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        ds}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSaveChanZhi(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SaveChanZhiAsync(string CompCode, string UserName, string UserPwd, System.Data.DataSet ds) {
            this.SaveChanZhiAsync(CompCode, UserName, UserPwd, ds, null);
        }
        
        /// <remarks/>
        public void SaveChanZhiAsync(string CompCode, string UserName, string UserPwd, System.Data.DataSet ds, object userState) {
            if ((this.SaveChanZhiOperationCompleted == null)) {
                this.SaveChanZhiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSaveChanZhiOperationCompleted);
            }
            this.InvokeAsync("SaveChanZhi", new object[] {
                        CompCode,
                        UserName,
                        UserPwd,
                        ds}, this.SaveChanZhiOperationCompleted, userState);
        }
        
        private void OnSaveChanZhiOperationCompleted(object arg) {
            if ((this.SaveChanZhiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SaveChanZhiCompleted(this, new SaveChanZhiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.RallaLia.net.cn/GetDRLastUpdateDate", RequestNamespace="http://www.RallaLia.net.cn", ResponseNamespace="http://www.RallaLia.net.cn", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetDRLastUpdateDate(string UserName, string UserPwd, string CompName) {
            object[] results = this.Invoke("GetDRLastUpdateDate", new object[] {
                        UserName,
                        UserPwd,
                        CompName});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginGetDRLastUpdateDate(string UserName, string UserPwd, string CompName, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetDRLastUpdateDate", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndGetDRLastUpdateDate(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void GetDRLastUpdateDateAsync(string UserName, string UserPwd, string CompName) {
            this.GetDRLastUpdateDateAsync(UserName, UserPwd, CompName, null);
        }
        
        /// <remarks/>
        public void GetDRLastUpdateDateAsync(string UserName, string UserPwd, string CompName, object userState) {
            if ((this.GetDRLastUpdateDateOperationCompleted == null)) {
                this.GetDRLastUpdateDateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetDRLastUpdateDateOperationCompleted);
            }
            this.InvokeAsync("GetDRLastUpdateDate", new object[] {
                        UserName,
                        UserPwd,
                        CompName}, this.GetDRLastUpdateDateOperationCompleted, userState);
        }
        
        private void OnGetDRLastUpdateDateOperationCompleted(object arg) {
            if ((this.GetDRLastUpdateDateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetDRLastUpdateDateCompleted(this, new GetDRLastUpdateDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
}
