/*
 * A SOAP client for a parts web service. Each operation has a blocking method that calls Invoke,
 * plus a Begin/End pair that starts the same call with BeginInvoke and collects the result with
 * EndInvoke. Every method packs its arguments into an object array in the operation's parameter
 * order. Each one casts elements of the returned array back to the declared type, with results[0]
 * holding the return value. The constructor sets a default Url, which callers may replace before
 * the first call. Warning 1591, for missing XML comments, is switched off for this file and
 * restored at its end.
 */
#pragma warning disable 1591

namespace PartLookUpBox.WELMETEC_Parts {
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    
    
    /// <remarks/>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="partsSoap", Namespace="http://tempuri.org/WELMETEC_eTrack_ws/parts")]
    public class parts : SoapCookieHttpClientProtocol {
        
        /// <remarks/>
        public parts() {
            // WS.Parts rewrites this string by replacing "//etrack". If the default host segment
            // is changed, that replace no longer matches and the override is silently ignored.
            this.Url = "http://etrack/WELMETEC_eTrack_ws/parts.asmx";
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartRequiresSerialNumber", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool PartRequiresSerialNumber(double dblPartID) {
            // The id is sent as a double. The unboxing cast to bool throws if results[0] is null
            // or holds any other type.
            object[] results = this.Invoke("PartRequiresSerialNumber", new object[] {
                        dblPartID});
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginPartRequiresSerialNumber(double dblPartID, System.AsyncCallback callback, object asyncState) {
            // Returns as soon as the request starts. The IAsyncResult it gives back must be passed
            // to EndPartRequiresSerialNumber to obtain the answer.
            return this.BeginInvoke("PartRequiresSerialNumber", new object[] {
                        dblPartID}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndPartRequiresSerialNumber(System.IAsyncResult asyncResult) {
            // Waits for the call started by the Begin method if it has not finished. The cast
            // follows the same rule as the blocking version.
            object[] results = this.EndInvoke(asyncResult);
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartNumberList", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet PartNumberList() {
            // The operation takes no parameters, hence the empty argument array. A reference cast
            // of a null results[0] yields null rather than throwing, so callers should check the
            // DataSet.
            object[] results = this.Invoke("PartNumberList", new object[0]);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginPartNumberList(System.AsyncCallback callback, object asyncState) {
            // Same empty argument list as PartNumberList. The callback and asyncState are handed
            // through unchanged.
            return this.BeginInvoke("PartNumberList", new object[0], callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndPartNumberList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/SimplePartNumberList", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet SimplePartNumberList() {
            // Same shape as PartNumberList but a separate service operation. The two are not
            // interchangeable by name, because the string passed to Invoke selects the operation.
            object[] results = this.Invoke("SimplePartNumberList", new object[0]);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSimplePartNumberList(System.AsyncCallback callback, object asyncState) {
            // Pair with EndSimplePartNumberList. Passing an IAsyncResult from a different Begin
            // call mixes up operations.
            return this.BeginInvoke("SimplePartNumberList", new object[0], callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndSimplePartNumberList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/SimpleFilteredPartNumberList", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet SimpleFilteredPartNumberList(string filter, int numb) {
            // filter goes first and numb second. Swapping them in this array would send the wrong
            // values, because the order is what maps them to the service parameters.
            object[] results = this.Invoke("SimpleFilteredPartNumberList", new object[] {
                        filter,
                        numb});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSimpleFilteredPartNumberList(string filter, int numb, System.AsyncCallback callback, object asyncState) {
            // Same argument order as the blocking call. The WS.cs delegate
            // SimpleFilteredPartNumberList has this method's signature without the callback
            // parameters.
            return this.BeginInvoke("SimpleFilteredPartNumberList", new object[] {
                        filter,
                        numb}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndSimpleFilteredPartNumberList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/ComplexFilteredPartNumberList", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet ComplexFilteredPartNumberList(string filter1, string filter2, int numb) {
            // Three arguments in the order filter1, filter2, numb. The
            // ComplexFilteredPartNumberList delegate in WS.cs matches this signature.
            object[] results = this.Invoke("ComplexFilteredPartNumberList", new object[] {
                        filter1,
                        filter2,
                        numb});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginComplexFilteredPartNumberList(string filter1, string filter2, int numb, System.AsyncCallback callback, object asyncState) {
            // Start of the asynchronous form. The DataSet arrives through
            // EndComplexFilteredPartNumberList.
            return this.BeginInvoke("ComplexFilteredPartNumberList", new object[] {
                        filter1,
                        filter2,
                        numb}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndComplexFilteredPartNumberList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartID", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public double PartID(string partName) {
            // Looks up an id by part name and returns it as a double. The cast needs a boxed
            // double exactly, so any other numeric type in results[0] throws.
            object[] results = this.Invoke("PartID", new object[] {
                        partName});
            return ((double)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginPartID(string partName, System.AsyncCallback callback, object asyncState) {
            // Pair with EndPartID. Its unboxing rule is the same as the blocking call.
            return this.BeginInvoke("PartID", new object[] {
                        partName}, callback, asyncState);
        }
        
        /// <remarks/>
        public double EndPartID(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((double)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartWarehouseLocations", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet PartWarehouseLocations(string partID) {
            // Unlike KitInfo and PartRequiresSerialNumber, this operation takes the id as a
            // string. A double obtained from PartID must be converted before it is passed here.
            object[] results = this.Invoke("PartWarehouseLocations", new object[] {
                        partID});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginPartWarehouseLocations(string partID, System.AsyncCallback callback, object asyncState) {
            // The string id is sent as is, with no conversion in this method.
            return this.BeginInvoke("PartWarehouseLocations", new object[] {
                        partID}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndPartWarehouseLocations(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartsWithKitsList", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet PartsWithKitsList() {
            // Takes no arguments and returns a DataSet, following the same null rule as the other
            // list calls.
            object[] results = this.Invoke("PartsWithKitsList", new object[0]);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginPartsWithKitsList(System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("PartsWithKitsList", new object[0], callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndPartsWithKitsList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/KitInfo", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet KitInfo(double partID) {
            // Takes the id as a double, matching PartID's return type, so PartID's result can be
            // passed straight in.
            object[] results = this.Invoke("KitInfo", new object[] {
                        partID});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginKitInfo(double partID, System.AsyncCallback callback, object asyncState) {
            // The asynchronous form, taking the same double id.
            return this.BeginInvoke("KitInfo", new object[] {
                        partID}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndKitInfo(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/AssetWarehouseLocation", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet AssetWarehouseLocation(string partID) {
            // Also takes the id as a string, like PartWarehouseLocations.
            object[] results = this.Invoke("AssetWarehouseLocation", new object[] {
                        partID});
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginAssetWarehouseLocation(string partID, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("AssetWarehouseLocation", new object[] {
                        partID}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndAssetWarehouseLocation(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((System.Data.DataSet)(results[0]));
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartLookup", RequestNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet PartLookup(string @ref, ref string message) {
            // message is sent to the service with its current value and then replaced by
            // results[1]. results[0] carries the DataSet. Both are read from the same response.
            object[] results = this.Invoke("PartLookup", new object[] {
                        @ref,
                        message});
            message = ((string)(results[1]));
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginPartLookup(string @ref, string message, System.AsyncCallback callback, object asyncState) {
            // Here message is passed by value. Its value returned by the service comes back only
            // through the out parameter of EndPartLookup.
            return this.BeginInvoke("PartLookup", new object[] {
                        @ref,
                        message}, callback, asyncState);
        }
        
        /// <remarks/>
        public System.Data.DataSet EndPartLookup(System.IAsyncResult asyncResult, out string message) {
            // The out parameter is assigned from results[1] before the DataSet is returned. If the
            // cast of either element throws, message is left unassigned for the caller.
            object[] results = this.EndInvoke(asyncResult);
            message = ((string)(results[1]));
            return ((System.Data.DataSet)(results[0]));
        }
    }
}

#pragma warning restore 1591
