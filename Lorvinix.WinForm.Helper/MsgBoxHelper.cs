using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using System;
using System.Windows.Forms;

namespace Lorvinix.WinForm.Helper
{
    /// <summary>
    /// Message boxes that turn a result into a question.
    /// </summary>
    public static class MsgBoxHelper
    {
        /// <summary>
        /// A result that is not false is returned as it is. A false one asks pQuestion: Yes ignores
        /// the failure and gives a success carrying its text, No returns the failure.
        /// </summary>
        public static ISuccessFailResult questionWhenFalse(ISuccessFailResult pResult, String pQuestion, String pTitle)
        {
            if (pResult == null || !pResult.isFalse()) return pResult;
            if (askYes(pQuestion, pTitle)) return SuccessFailResult.createSuccess(pResult.mInfo);
            return pResult;
        }

        public static SuccessFailResult questionWhenFalse(SuccessFailResult pResult, String pQuestion, String pTitle)
        {
            if (pResult == null || !pResult.isFalse()) return pResult;
            if (askYes(pQuestion, pTitle)) return SuccessFailResult.createSuccess(pResult.mInfo);
            return pResult;
        }

        private static bool askYes(String pQuestion, String pTitle)
        {
            return MessageBox.Show(pQuestion, pTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes;
        }
    }
}
