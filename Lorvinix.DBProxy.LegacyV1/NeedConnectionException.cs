/*
 * A DBProxyException subtype whose constructors both forward unchanged, so Info equals the message
 * and mSQL stays empty.
 */
namespace Lorvinix.DBProxy {
    using System;

    public class NeedConnectionException : DBProxyException {

        public NeedConnectionException(string pMessage)
            : base(pMessage) {
        }

        public NeedConnectionException(string pMessage, Exception pInnerExp)
            : base(pMessage, pInnerExp) { 
        }
    }
}
