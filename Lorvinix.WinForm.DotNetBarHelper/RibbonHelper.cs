/*
 * Walks a DotNetBar RibbonBarMergeContainer, and optionally a status Bar, and records their ribbon
 * bars, buttons and labels in a tree of serializable description objects. getRibbonPartDefine
 * builds one UICreateDefine, picks which RibbonTabDefine receives the ribbon bars, fills it with
 * RibbonBarDefine and ControlDefine entries, and then turns the whole tree into JSON. Every
 * description class uses opt-in serialization, so only members marked JsonProperty reach the
 * output. The constructors create every list up front, so the helper can add items without null
 * checks.
 */
using DevComponents.DotNetBar;
using DevComponents.Editors;
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Drawing;

namespace Lorvinix.WinForm.DotNetBarHelper
{
    /// <summary>
    /// 协助实现Ribbon的检测控制，返回串口描述
    /// </summary>
    public class RibbonHelper
    {
        #region 外部使用方法* getRibbonPartDefine 检测Ribbon控制对象的描述
        /// <summary>
        /// 检测Ribbon控制对象的描述
        /// </summary>
        /// <param name="pPartKey">系统指定的唯一串，用于匹配真实的模块名。可能是IPlatformPart的Symbol</param>
        /// <param name="pText">用户指定的模块名</param>
        /// <param name="pBarContainer">指定的BarContainer真实对象</param>
        /// <param name="pStatusBar">指定的RibbonBar真实对象，某些时候，我们不需要</param>
        /// <returns>返回Ribbon串口的描述文件Json字符串</returns>
        public static ISuccessFailResult<string> getRibbonPartDefine(string pPartKey, string pText, RibbonBarMergeContainer pBarContainer, Bar pStatusBar)
        {
            // A missing container gives a do-nothing result carrying a message rather than an
            // exception; a missing status bar is allowed and only skips that section.
            if (pBarContainer == null)
            {
                return SuccessFailResult<string>.createDoNothing("pBarContainer cannot be null");
            }

            // The constructor already builds a default tab named from the key, so mKeyName is set
            // again here only to record the key itself on the root object.
            UICreateDefine aDefine = new UICreateDefine(pPartKey, pText);
            aDefine.mKeyName = pPartKey;
            try
            {
                RibbonTabDefine rDefaultTab;
                #region  <=== 確定 默認的 RibbonTab 是 TabITem 还是 Tabgroup
                // With no target tab item name, the ribbon bars go into the default tab, whose
                // random group name is kept unless the container names a group. With a target
                // name, a new tab is appended to mRibbonTabList and receives the bars instead. The
                // default tab is still serialized in that case but holds no ribbon bars.
                if (string.IsNullOrEmpty(pBarContainer.MergeIntoRibbonTabItemName))
                {
                    rDefaultTab = aDefine.mDefaultRibbonTab;
                    if (!string.IsNullOrEmpty(pBarContainer.MergeRibbonGroupName))
                    {
                        rDefaultTab.mGroup = pBarContainer.MergeRibbonGroupName;
                    }

                    // This overwrites the default position of 7 set by the UICreateDefine
                    // constructor with the container's tab index.
                    rDefaultTab.mPosition = pBarContainer.MergeRibbonTabItemIndex;
                }
                else
                {
                    rDefaultTab = aDefine.AddNewRibbonTab(pBarContainer.MergeIntoRibbonTabItemName, pBarContainer.RibbonTabText);
                    // Unlike the other branch, the group is copied even when it is null or empty.
                    rDefaultTab.mGroup = pBarContainer.MergeRibbonGroupName;
                    rDefaultTab.mPosition = pBarContainer.MergeRibbonTabItemIndex;
                }
                #endregion

                #region <=== 检测 ribbon说明

                // Only direct child controls are examined, and any control that is not a RibbonBar
                // is skipped.
                foreach (System.Windows.Forms.Control auiControlItem in pBarContainer.Controls)
                {
                    if (auiControlItem is RibbonBar aRibbon)
                    {
                        // The single-argument constructor sets mTitleVisible to false, but the
                        // initializer then replaces it with the control's real TitleVisible value.
                        RibbonBarDefine rRibbonDefine = new RibbonBarDefine(auiControlItem.Name)
                        {
                            mTitleVisible = aRibbon.TitleVisible,
                            mText = aRibbon.Text,
                        };
                        // Only ButtonItem entries are recorded. Other item types are dropped, and
                        // a button's own sub-items are not walked, so mSubItem stays empty.
                        foreach (BaseItem auiControlItemInner in aRibbon.Items)
                        {
                            if (auiControlItemInner is ButtonItem aButtonItem)
                            {
                                // The two-argument constructor sets mControlType to "ButtonItem".
                                // Because of the `as string` cast, a Tag that is not a string is
                                // saved as null.
                                ControlDefine rButtonItemDefine = new ControlDefine(
                                    aButtonItem.Name,
                                    aButtonItem.Text)
                                {
                                    mImagePosition = aButtonItem.ImagePosition,
                                    mSymbol = aButtonItem.Symbol,
                                    mSymbolSet = aButtonItem.SymbolSet,
                                    mSymbolSize = aButtonItem.SymbolSize,
                                    mTag = aButtonItem.Tag as string,
                                };

                                rRibbonDefine.mBaseItem.Add(rButtonItemDefine);
                            }
                        }
                        // The bars are added in the same order as the container's Controls
                        // collection.
                        rDefaultTab.mRibbonBar.Add(rRibbonDefine);
                    }
                }
                #endregion

                #region <=== 检测 status bar说明
                //<!--  ===============  检测 status bar说明  ===============  -->
                if (pStatusBar != null)
                {
                    foreach (var aLabelUIObj in pStatusBar.Items)
                    {
                        // Only LabelItem entries become status bar items, each tagged with the
                        // control type "LabelItem".
                        if (aLabelUIObj is LabelItem aLabel)
                        {
                            ControlDefine rLabelItemDefine = new ControlDefine(
                                "LabelItem", aLabel.Name, aLabel.Text)
                            {
                                mBackColor = aLabel.BackColor,
                                mForeColor = aLabel.ForeColor,
                                mImagePosition = aLabel.ImagePosition,
                            };
                            // mStatusBar comes from the parameterless constructor, so its name and
                            // text stay null and its title flag stays false.
                            aDefine.mStatusBar.mBaseItem.Add(rLabelItemDefine);
                        }
                    }
                }
                #endregion

                #region <=== 返回json结果
                // The returned JSON holds only JsonProperty members. mKeyName, mTabGroupList,
                // mRibbonTabList, mDefaultRibbonTab and mStatusBar are the top-level keys.
                string sRibbonUIJson = JsonConvert.SerializeObject(aDefine);

                return SuccessFailResult<string>.createSuccess(sRibbonUIJson);
                #endregion
            }
            catch (Exception ex)
            {
                // Any exception raised while reading controls or serializing becomes a failure
                // result that carries a fixed identifier string and the method name.
                return SuccessFailResult<string>.createExceptionFail("{D82A65CB-EBC2-427F-9BD9-CF2ED954E4D6}", "getRibbonPartDefine", ex);
            }
        }
        #endregion
    }

    /// <summary>
    /// Ribbon UI 控制对象的数据描述
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class UICreateDefine
    {
        /// <summary>
        /// 唯一key，描述表示Ribbon中某类型的组控制(ControlContainerItem)。
        /// 它不是这个组的标题，这个组的标题是mText
        /// </summary>
        [JsonProperty]
        public string mKeyName { get; set; }
        /// <summary>
        /// pName builds the default tab name: a pName of "Sales" gives "xRibbonTab_Sales". The
        /// group name gets a fresh Guid on every call, so two calls with the same key produce
        /// different groups unless the container supplies a group name. mTabGroupList is created
        /// empty and nothing in this helper fills it.
        /// </summary>
        public UICreateDefine(string pName, string pText)
        {
            //<!--  ===============  默认的 RibbonTab  ===============  -->
            mTabGroupList = new List<string>();
            // Both lists are created here so that AddNewRibbonTab and the serializer never see
            // null.
            mRibbonTabList = new List<RibbonTabDefine>();

            //<!--  ===============  默认后续Ribbon区的RibbonTab控制  ===============  -->
            mDefaultRibbonTab = new RibbonTabDefine
            {
                mName = "xRibbonTab_" + pName,
                mText = pText,
                mGroup = "xRibbonGroup_" + Guid.NewGuid().ToString(),
                mPosition = 7
            };

            //<!--  ===============  默认后续Ribbon底部的StatusBar  ===============  -->

            mStatusBar = new RibbonBarDefine();
        }

        /// <summary>
        /// TabGroup 名称的集合
        /// </summary>
        [JsonProperty]
        public List<string> mTabGroupList { get; set; }

        /// <summary>
        /// RibbonTab的集合.
        /// 主Tab的集合，包括Home、Insert等。
        /// </summary>
        [JsonProperty]
        public List<RibbonTabDefine> mRibbonTabList { get; set; }

        /// <summary>
        /// Appends the new tab and returns the same instance, so the caller can set mGroup and
        /// mPosition on it afterwards. Names are not checked, so calling it twice with one name
        /// adds two entries.
        /// </summary>
        public RibbonTabDefine AddNewRibbonTab(string pName, string pText)
        {
            RibbonTabDefine aTabDefine = new RibbonTabDefine(pName, pText);
            mRibbonTabList.Add(aTabDefine);
            return aTabDefine;
        }

        /// <summary>
        /// 第一组 RibbonTab，不一定必须在主项,其描述
        /// 默认的RibbonTab池
        /// </summary>
        [JsonProperty]
        public RibbonTabDefine mDefaultRibbonTab { get; set; }

        /// <summary>
        /// StatusBar的 UI描述
        /// </summary>
        [JsonProperty]
        public RibbonBarDefine mStatusBar { get; set; }
    }

    /// <summary>
    /// Ribbon UI 控制对象,代表控件RibbonTab
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class RibbonTabDefine
    {
        /// <summary>
        /// The parameterless constructor still creates mRibbonBar, so tabs built with an object
        /// initializer can accept bars right away. mPosition keeps its default of -1 unless it is
        /// assigned.
        /// </summary>
        public RibbonTabDefine()
        {
            mRibbonBar = new List<RibbonBarDefine>();
        }
        /// <summary>
        /// Chains to the parameterless constructor first so the bar list exists before the name and
        /// text are set.
        /// </summary>
        public RibbonTabDefine(string pName, string pText)
            : this()
        {
            mName = pName;
            mText = pText;
        }

        /// <summary>
        /// 记录插入位置。如果有数字，则按数字顺序插入
        /// </summary>
        [JsonProperty]
        public int mPosition { get; set; } = -1;

        /// <summary>
        /// 当前TabItem所在的组名
        /// </summary>
        [JsonProperty]
        public string mGroup { get; set; }


        /// <summary>
        /// RibbonTab的pName
        /// </summary>
        [JsonProperty]
        public string mName { get; set; }

        /// <summary>
        /// RibbonTab的pText
        /// </summary>
        [JsonProperty]
        public string mText { get; set; }

        /// <summary>
        /// RibbonTabDefine下的RibbonBar控件对象
        /// </summary>
        [JsonProperty]
        public List<RibbonBarDefine> mRibbonBar { get; set; }
    }

    /// <summary>
    /// Ribbon UI 控制对象
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class RibbonBarDefine
    {
        /// <summary>
        /// mBaseItem is always created here, and the other two constructors reach it through
        /// chaining.
        /// </summary>
        public RibbonBarDefine()
        {
            mBaseItem = new List<ControlDefine>();
        }
        /// <summary>
        /// A name-only bar starts with its title hidden.
        /// </summary>
        public RibbonBarDefine(string pName)
            : this()
        {
            mName = pName;
            mTitleVisible = false;
        }
        /// <summary>
        /// Supplying text turns the title on, overriding the false value set by the chained
        /// constructor.
        /// </summary>
        public RibbonBarDefine(string pName, string pText)
            :this(pName)
        {
            mTitleVisible = true;
            mText = pText;
        }

        /// <summary>
        /// RibbonBar的Name
        /// </summary>
        [JsonProperty]
        public string mName { get; set; }

        /// <summary>
        /// 标题栏是否可用
        /// </summary>
        [JsonProperty]
        public bool mTitleVisible { get; set; }

        /// <summary>
        /// RibbonBar的Text
        /// </summary>
        [JsonProperty]
        public string mText { get; set; }

        /// <summary>
        /// 按钮的集合
        /// </summary>
        [JsonProperty]
        public List<ControlDefine> mBaseItem { get; set; }
    }

    /// <summary>
    /// Ribbon UI 控制对象
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class ControlDefine
    {
        /// <summary>
        /// mSubItem starts as an empty list, so nested items can be appended without a null check.
        /// </summary>
        public ControlDefine()
        {
            mSubItem = new List<ControlDefine>();
        }
        /// <summary>
        /// All three values are stored exactly as given. getRibbonPartDefine passes "LabelItem"
        /// here for status bar labels.
        /// </summary>
        public ControlDefine(string pControlType, string pName, string pText) : this()
        {
            mControlType = pControlType;
            mName = pName;
            mText = pText;
        }

        /// <summary>
        /// Used for ribbon buttons, so the control type defaults to "ButtonItem".
        /// </summary>
        public ControlDefine(string pName, string pText) : this("ButtonItem", pName, pText)
        {
        }

        /// <summary>
        /// 控制对象的类型，默认值是 ButtonItem
        /// </summary>
        [JsonProperty]
        public string mControlType { get; set; }

        /// <summary>
        /// 控制的名字
        /// </summary>
        [JsonProperty]
        public string mName { get; set; }

        /// <summary>
        /// 控制的文字
        /// </summary>
        [JsonProperty]
        public string mText { get; set; }

        /// <summary>
        /// 符号
        /// </summary>
        [JsonProperty]
        public string mSymbol { get; set; }

        /// <summary>
        /// These symbol fields are copied straight from ButtonItem.SymbolSet and
        /// ButtonItem.SymbolSize, and getRibbonPartDefine leaves them at their defaults for labels.
        /// </summary>
        [JsonProperty]
        public eSymbolSet mSymbolSet { get; set; }

        [JsonProperty]
        public float mSymbolSize { get; set; }

        [JsonProperty]
        public eImagePosition mImagePosition { get; set; }

        #region <=== 颜色
        /// <summary>
        /// The colors are filled only for status bar labels. Button entries keep the default Color
        /// value.
        /// </summary>
        [JsonProperty]
        public Color mBackColor { get; set; }

        [JsonProperty]
        public Color mForeColor { get; set; }

        /// <summary>
        /// The image file and fixed size are serialized but never assigned by getRibbonPartDefine.
        /// </summary>
        [JsonProperty]
        public string mImageFile { get; set; }

        [JsonProperty]
        public Size mImageFixedSize { get; set; }

        #endregion

        /// <summary>
        /// The command parameter is part of the JSON shape but is not filled from any control here.
        /// </summary>
        [JsonProperty]
        public string mCommandParameter { get; set; }

        [JsonProperty]
        public List<ControlDefine> mSubItem { get; set; }

        /// <summary>
        /// Holds the control's Tag only when that Tag is a string, and null otherwise.
        /// </summary>
        [JsonProperty]
        public string mTag { get; set; }
    }
}
