/*
 * Binds a list of ValueObject<T> items to a ComboBox, showing each item's mText and using its
 * mValue as the value. An optional default entry is added to the list and selected; otherwise the
 * first item is selected.
 */
using Lorvinix.ShareModule;
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Lorvinix.WinForm.Helper
{
    public class ComboxHelper
    {
        public static SuccessFailResult bindEMList<T>(ComboBox pCombox, List<ValueObject<T>> pList, String pAddDefault = "")
        {
            if (pCombox == null)
            {
                return SuccessFailResult.createFail("pCombox is null");
            }

            // The default entry is appended to the caller's own list, so calling again with the
            // same list and text adds a second copy.
            if (pList != null && !String.IsNullOrEmpty(pAddDefault))
            {
                pList.Add(new ValueObject<T>(pAddDefault, default(T)));
            }

            pCombox.DisplayMember = "mText";
            pCombox.ValueMember = "mValue";
            pCombox.DataSource = pList;

            // A null or empty list leaves the selection unset.
            if (pList != null && pList.Count > 0)
            {
                if (String.IsNullOrEmpty(pAddDefault))
                {
                    pCombox.SelectedIndex = 0;
                }
                else
                {
                    // The default entry was appended last, so index Count - 1 selects it; for
                    // example, three items plus the default selects index 3.
                    pCombox.SelectedIndex = pList.Count - 1;
                }
            }

            return SuccessFailResult.mSuccess;
        }
    }
}
