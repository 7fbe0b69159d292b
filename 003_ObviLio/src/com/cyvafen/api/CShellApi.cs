using com.cyvafen.api.support;

namespace com.cyvafen.api {
    /// <summary>
    /// Entry of the protection runtime used by 001 (FrmGen17). Each request goes through
    /// CShellApiBase.invoke and CyvaFenX.dll, named by its method, like the rest of the layer.
    /// </summary>
    public class CShellApi : CShellApiBase {
        /// <summary>
        /// Asks the runtime for the licence serial. It returns the status of invoke (0 = answered)
        /// and leaves serial unchanged on any other status.
        /// </summary>
        public int querySerial(ref string serial) {
            CStream stream = new CStream();
            // invoke writes its 12-byte header in front of the request
            stream.Pos = 12;
            stream.writeString("querySerial");
            int status = invoke(stream);
            if (status == 0) {
                // the answer follows where invoke stops reading its header
                serial = stream.readString();
            }
            return status;
        }
    }
}
