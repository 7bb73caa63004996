/*
 * Maps an entity type T onto a database table or view and turns entity state into SQL work on a
 * DBAgent. The mapping comes from DBField, DBKey, DBUnique, DBCondition and subset attributes on
 * T's properties. Constructors get an agent from DBAgentFactory, bind a connection and read T's
 * class attributes, which set the table name, key columns, an optional join with the base class's
 * table and which writes are allowed. Query helpers walk T's properties by reflection and push
 * select columns, conditions and value parameters onto the agent. The submit methods read each
 * entity's mRowState, queue one insert, update or delete per table, execute the batch and then
 * commit or roll back entity state, while the transaction, link-class and event helpers wrap those
 * writes.
 */
using System;
using System.Data;
using System.Data.Common;
using System.Linq;
using System.Threading.Tasks;
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.DBProxy;
using System.Reflection;
using System.Collections.Generic;
using System.Security;
using Lorvinix.DBProxy.Common;
using Lorvinix.ShareModule;
using Lorvinix.Contracts.DBProxy.V1;

namespace Lorvinix.DBProxy.DBArmor
{
	/// <summary>
	/// Generic base for typed data access over entity T; the new() constraint lets getEmptyData
	/// build entities and condition holders. It also implements IDBLink, so a subclass marked with
	/// DBLinkAttribute can be found by searchLink on another armor and called through the link
	/// hooks at the end of the class.
	/// </summary>
	public class DbArmorBase<T> : IDisposable, IDBLink where T : EntityBase, new()
	{
		/// <summary>
		/// Selects which properties createParameterFromDataInner turns into parameters when T is
		/// joined to its parent table: all of them, only those not declared on T's direct base type
		/// (plus base-declared keys on insert), or only those declared on that base type.
		/// </summary>
		public enum EMCreateParameterTypeFromData
		{
			all, onlySub, onlyParent
		}
		/// <summary>
		/// The three events are static members of a generic class, so each closed type
		/// DbArmorBase&lt;X&gt; has its own set shared by all of its instances; a handler attached
		/// once hears every armor for that entity type.
		/// </summary>
		public static event EventHandler<DADataAutoChangedEventArgs> eAutoDataChanged;
		public static event EventHandler<DADataManualChangedEventArgs> eManualDataChanged;
		public static event EventHandler<DADataManualChangedEventArgs> eManualDataChangedPostProcess;
		/// <summary>
		/// Raises eAutoDataChanged only while the agent has no transaction (dbTran is null); inside
		/// a transaction nothing is raised here, and commitTran or commitMyTranProxy raise their
		/// own event after a successful commit. Throws NullReferenceException if mDBAgent is null.
		/// </summary>
		internal void raiseAutoDataChangedEvent(DataRowState pChangedState, EntityBase pChangedEntity)
		{
			if (mDBAgent.dbTran != null)
			{
			}
			else
			{
				if (eAutoDataChanged != null)
				{
					eAutoDataChanged(this, new DADataAutoChangedEventArgs(pChangedState, pChangedEntity));
				}
			}
		}
		/// <summary>
		/// Static entry for code that changes data outside the armor. eManualDataChanged handlers
		/// run first and eManualDataChangedPostProcess handlers after them, each with its own new
		/// args object carrying pChangedState.
		/// </summary>
		public static void raiseManualDataChangedEvent(object sender, DataRowState pChangedState)
		{
			if (eManualDataChanged != null)
			{
				eManualDataChanged(sender, new DADataManualChangedEventArgs(pChangedState));
			}
			if (eManualDataChangedPostProcess != null)
			{
				eManualDataChangedPostProcess(sender, new DADataManualChangedEventArgs(pChangedState));
			}
		}
		/// <summary>
		/// Forwards to the agent's pageSize; reads 0 and silently drops writes while no agent is
		/// set, for example after Dispose.
		/// </summary>
		public int mPageSize
		{
			get
			{
				if (mDBAgent != null)
				{
					return mDBAgent.pageSize;
				}
				else
				{
					return 0;
				}
			}
			set
			{
				if (mDBAgent != null)
				{
					mDBAgent.pageSize = value;
				}
			}
		}
		private int _IntervalReadMost = 0;
		public int mIntervalReadMost
		{
			get
			{
				return _IntervalReadMost;
			}
			set
			{
				this._IntervalReadMost = value;
			}
		}
		private string _TableName;
		/// <summary>
		/// Setting the name also copies it to the agent's objectName, which the agent uses when it
		/// builds SQL; while no agent exists only the local field changes. parseClassAttribute
		/// additionally writes objectName directly after setting this property.
		/// </summary>
		public string mTableName
		{
			get
			{
				return this._TableName;
			}
			set
			{
				this._TableName = value;
				if (mDBAgent != null)
				{
					mDBAgent.objectName = this._TableName;
				}
			}
		}
		/// <summary>
		/// Key-based single-row helper (insertByKey, updateByKey, deleteByKey, existByKey) used by
		/// submitInternal(T) and autoUpdateOrInsert; built in the constructors and again by
		/// createConnectionManager, and set to null by Dispose.
		/// </summary>
		public DBArmorFunction<T> mFunctions;
		private DBAgent _DBAgent;
		/// <summary>
		/// Builds and runs all SQL and holds the select, condition and parameter lists plus the
		/// transaction. Most members dereference it without a null check, so they throw
		/// NullReferenceException after Dispose has cleared it.
		/// </summary>
		public DBAgent mDBAgent
		{
			get
			{
				return this._DBAgent;
			}
			set
			{
				this._DBAgent = value;
			}
		}

		/// <summary>
		/// Statistics and output helpers are created by the connecting constructors with this armor
		/// as owner; createConnectionManager does not rebuild them.
		/// </summary>
		public DBArmorStatistics<T> mStatistics;
		public DBOutput<T> mOutput;
		/// <summary>
		/// Message text that submitInternal(T) returns as the failure message when an mFunctions
		/// key operation reports false.
		/// </summary>
		public string info = "";
		/// <summary>
		/// Link classes found by searchLink; null means no search has run yet, an empty list means
		/// a search found nothing. Each call* helper creates a fresh instance per type and disposes
		/// it after the call.
		/// </summary>
		protected List<Type> _LinkObject;
		private string _publicKey = "0024000004800000940000000602000000240000525341310004000001000100ddf92244c726a498374b033ab3eecd236708a4a7c8840a266f4b7442c703aa9802431feb24911f883fb374cdfefee9d831130558b07a9b7e12ffdb6cd2856b87e73330838979cb1eb2b0f83fb10f25d711f331dbedf92a9a5c614480fe918cfd39a7926a62555def8cb3bda39f2639d99a86bef8f4836a877449bff2626192af";
		/// <summary>
		/// Extra objects whose assemblies searchLink also scans; only the constructor that takes
		/// pSearchLink sets it.
		/// </summary>
		private List<object> _SearchObject = null;
		private T _Condition1;

        /// <summary>
        /// Lazily created condition holder whose property values become condition values in
        /// addConditionByDefindFromInnerCondition, and the lower bound for between conditions. With
        /// mUseOriginalValue on, it gets an empty _OriginalData so change checks compare against
        /// constructor defaults.
        /// </summary>
        public T mCondition {
            get {
                if (_Condition1 == null) {
                    this._Condition1 = getEmptyData();
					if (this.mUseOriginalValue)
					{
						_Condition1._OriginalData = this.getEmptyData();
					}

				}
				return this._Condition1;
			}
			set {
                this._Condition1 = value;
			}
		}
		/// <summary>
		/// Replaces only holders that already exist, so it never forces lazy creation, and empties
		/// the per-field compare table. Conditions already built on the agent are untouched;
		/// clearCondition clears both.
		/// </summary>
		public void resetCondition()
		{
			if (_Condition1 != null)
			{
				this._Condition1 = getEmptyData();
				if (this.mUseOriginalValue)
				{
					_Condition1._OriginalData = this.getEmptyData();
				}
			}
			if (_ConditionFellow != null)
			{
				this._ConditionFellow = getEmptyData();
				if (this.mUseOriginalValue)
				{
					_ConditionFellow._OriginalData = this.getEmptyData();
				}
			}
			if (mConditionFieldAndCompareType != null)
			{
				mConditionFieldAndCompareType.Clear();
			}
		}
		/// <summary>
		/// Maps property name to compare type; filled by setInnerConditionFields (every entry
		/// CompareType.be) or setNeedConditionFieldAndCompareType, and read through
		/// haveConditionNeedField and getConditionNeedFieldDefind. Keys use the default comparer,
		/// so lookups are case-sensitive.
		/// </summary>
		internal Dictionary<string, CompareType> mConditionFieldAndCompareType = new Dictionary<string, CompareType>();

		private T _ConditionFellow;

        /// <summary>
        /// Second condition holder that supplies the upper bound for between-type conditions while
        /// mCondition supplies the lower bound. Unlike mCondition it always gets an _OriginalData,
        /// the result of Clone on itself, whatever mUseOriginalValue is.
        /// </summary>
        public T mConditionFellow {
            get {
				if (_ConditionFellow == null)
				{
					_ConditionFellow = getEmptyData();
					_ConditionFellow._OriginalData = (T)_ConditionFellow.Clone();
				}
				return this._ConditionFellow;
			} 
		}

		/// <summary>
		/// Replaces the whole table: existing entries are cleared first and a call with no names
		/// leaves it empty. A repeated name in one call, e.g. ("Code", "Code"), throws
		/// ArgumentException from Dictionary.Add.
		/// </summary>
		public void setInnerConditionFields(params string[] pConditionFields)
		{
			if (mConditionFieldAndCompareType == null)
			{
				mConditionFieldAndCompareType = new Dictionary<string, CompareType>();
			}
			if (mConditionFieldAndCompareType != null && mConditionFieldAndCompareType.Count > 0)
			{
				mConditionFieldAndCompareType.Clear();
			}
			if (pConditionFields == null || pConditionFields.Length == 0)
			{
				return;
			}
			foreach (string i in pConditionFields)
			{
				mConditionFieldAndCompareType.Add(i, CompareType.be);
			}
		}
		/// <summary>
		/// Adds or overwrites a single entry and keeps the others, so calling twice for the same
		/// field keeps the last compare type.
		/// </summary>
		public void setNeedConditionFieldAndCompareType(string pConditionField, CompareType pCompareType = CompareType.be)
		{
			if (mConditionFieldAndCompareType == null)
			{
				mConditionFieldAndCompareType = new Dictionary<string, CompareType>();
			}
			if (mConditionFieldAndCompareType.ContainsKey(pConditionField))
			{
				mConditionFieldAndCompareType[pConditionField] = pCompareType;
			}
			else
			{
				mConditionFieldAndCompareType.Add(pConditionField, pCompareType);
			}
		}

		internal void clearDBAgentCondition()
		{
			mDBAgent.clearCondition();
		}

		/// <summary>
		/// Clears the agent's built conditions first, then resets the holder objects and the
		/// compare table, so the next query starts from nothing.
		/// </summary>
		public void clearCondition()
		{
			clearDBAgentCondition();
			resetCondition();
		}
		[Obsolete("使用addConditionByKeyField来替换")]
        internal SuccessFailResult addKeyCondition(T pData) {
            return this.addConditionByKeyField(pData);
        }
        /// <summary>
        /// Adds one equality condition per readable property carrying both DBKey and DBField,
        /// valued from pData; a composite key of two properties yields two conditions. The last
        /// argument to addCondition2 is the property name. An exception anywhere in the loop,
        /// including a failed name lookup or an over-length value, is returned as an exception
        /// fail, and conditions added before it stay on the agent.
        /// </summary>
        internal SuccessFailResult addConditionByKeyField(T pData) {
            Type tEntity = typeof(T);
            PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
            if (tPropertyInfos == null || tPropertyInfos.Length == 0) {
                return SuccessFailResult.mDoNothing;
            }
            try {
                foreach (PropertyInfo ite in tPropertyInfos) {
                    if (ite.CanRead && ite.IsDefined(typeof(DBKeyAttribute), true)
                        && ite.IsDefined(typeof(DBFieldAttribute), true)) {
                        string tName = getFieldRealName(ite).throwIfFalseOrNothing().mValue;
                        DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        object tValue = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(pData, null)).throwIfFalseOrNothing().mValue;
                        this.mDBAgent.addCondition2(tName, CompareType.be, tValue, ite.Name);
                    }
                }
                return SuccessFailResult.mSuccess;
            } catch (Exception e) {
                return SuccessFailResult.createExceptionFail(e);
            }
        }

        /// <summary>
        /// With an empty pUniqueName every DBUnique property is added; otherwise only those whose
        /// mUniqueName matches ignoring case, so one entity can declare several unique groups. The
        /// column name falls back to the property name when mDBFiledName is empty, and the info
        /// argument is DBField.mInfo.
        /// </summary>
        internal SuccessFailResult addConditionByUniqueFields(T pData, string pUniqueName = "") {
            Type tEntity = typeof(T);
            PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
            if (tPropertyInfos == null || tPropertyInfos.Length == 0) {
                return SuccessFailResult.mDoNothing;
            }
            try {
                foreach (PropertyInfo ite in tPropertyInfos) {
                    if (ite.CanRead && ite.IsDefined(typeof(DBUniqueAttribute), true)
                        && ite.IsDefined(typeof(DBFieldAttribute), true)) {
                        DBUniqueAttribute tDBUniqueAttr = Attribute.GetCustomAttribute(ite, typeof(DBUniqueAttribute)) as DBUniqueAttribute;
                        if (!string.IsNullOrEmpty(pUniqueName)) {
                            if (string.Compare(pUniqueName, tDBUniqueAttr.mUniqueName, true) != 0) {
                                continue;
                            }
                        }
                        DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        if (tDBFieldAttr != null) {
                            var tName = tDBFieldAttr.mDBFiledName;
                            if (string.IsNullOrEmpty(tName)) {
                                tName = ite.Name;
                            }
                            object tValue = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(pData, null)).throwIfFalseOrNothing().mValue;
                            this.mDBAgent.addCondition2(tName, CompareType.be, tValue, tDBFieldAttr.mInfo);
                        }
                    }
                }
                return SuccessFailResult.mSuccess;
            } catch (Exception e) {
                return SuccessFailResult.createExceptionFail(e);
            }
        }
		[Obsolete("使用addConditionByDefindFromInnerCondition来替换")]
        public void addNameDefindCondition(string pConditionName) {
            this.clearDBAgentCondition();
            Type type = typeof(T);
            PropertyInfo[] propertyInfo = type.GetProperties();
            if (propertyInfo == null || propertyInfo.Length == 0) {
                return;
            }
            bool haveValue = false;
            foreach (PropertyInfo ite in propertyInfo) {
                if (ite.CanRead && ite.IsDefined(typeof(DBConditionAttribute), true)
                    && ite.IsDefined(typeof(DBFieldAttribute), true)) {
                    DBConditionAttribute[] tConditionAttrs = Attribute.GetCustomAttributes(ite, typeof(DBConditionAttribute)) as DBConditionAttribute[];
                    if (tConditionAttrs == null || tConditionAttrs.Length == 0) {
                        continue;
                    }
                    // The condition name is matched with case-sensitive Equals, unlike
                    // unique-group names elsewhere; only the first matching DBCondition on a
                    // property is used.
                    DBConditionAttribute tConditionAttr = tConditionAttrs.FirstOrDefault(p1 => p1.mConditionName.Equals(pConditionName));
                    if (tConditionAttr == null) {
                        continue;
                    }
                    DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (tDBFieldAttr != null) {
                        var tName = tDBFieldAttr.mDBFiledName;
                        if (string.IsNullOrEmpty(tName)) {
                            tName = ite.Name;
                        }
                        ///関連クラス用
                        if (this.mDBAgent.mJoinParent) {
                            // With a joined parent, column names are qualified: a property
                            // declared on T's direct base type gets the second (parent) object
                            // name, any other the main object name, so a base-declared Code
                            // becomes parentName.Code.
                            if (ite.DeclaringType == type.BaseType) {
                                tName = mDBAgent.getSecondObjectNameForUse() + "." + tName;
                            } else {
                                tName = mDBAgent.getObjectNameForUse() + "." + tName;
                            }
                        }
                        switch (tConditionAttr.mCompareType) {
                            case CompareType.bet:
                            case CompareType.notbet:
                                object tValueFrom = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
                                object tValueTo = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(mConditionFellow, null)).throwIfFalseOrNothing().mValue;
                                this.mDBAgent.addBetweenCondition3(tName, tValueFrom, tValueTo, LogicType.and, false);
                                haveValue = true;
                                break;
                            default:
                                if (string.IsNullOrEmpty(tConditionAttr.mValue)) {
                                    object tValue = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
                                    this.mDBAgent.addCondition2(tName, tConditionAttr.mCompareType, tValue, tDBFieldAttr.mInfo);
                                    haveValue = true;
                                } else {
                                    this.mDBAgent.addCondition2(tName, tConditionAttr.mCompareType, tConditionAttr.mValue, tDBFieldAttr.mInfo);
                                    haveValue = true;
                                }
                                break;
                        }
                    }
                }
            }//foreach

            ///任意の条件フィールドがない場合
            ///同名のフィールドを検索する
            if (!haveValue) {
                // GetProperty matches the name exactly and case-sensitively; the fallback property
                // also needs DBField, otherwise nothing is added.
                PropertyInfo tPropertyInfo = type.GetProperty(pConditionName);
                if (tPropertyInfo != null && tPropertyInfo.CanRead && tPropertyInfo.IsDefined(typeof(DBFieldAttribute), true)) {
                    DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(tPropertyInfo, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (tDBFieldAttr != null) {
                        var tName = tDBFieldAttr.mDBFiledName;
                        if (string.IsNullOrEmpty(tName)) {
                            tName = tPropertyInfo.Name;
                        }
                        ///関連クラス用
                        if (this.mDBAgent.mJoinParent) {
                            if (tPropertyInfo.DeclaringType == type.BaseType) {
                                tName = mDBAgent.getSecondObjectNameForUse() + "." + tName;
                            } else {
                                tName = mDBAgent.getObjectNameForUse() + "." + tName;
                            }
                        }
                        object tValue = checkConditionValue(tName, tDBFieldAttr, tPropertyInfo.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
                        this.mDBAgent.addCondition2(tName, CompareType.be, tValue, tDBFieldAttr.mInfo);
                    }
                }
            }
        }

        /// <summary>
        /// Unlike addConditionByUniqueFields, an empty pUniqueName is not a wildcard here: only
        /// DBUnique properties whose mUniqueName compares equal to pUniqueName, ignoring case, are
        /// added. The column name comes from getFieldRealName and the info argument is the property
        /// name.
        /// </summary>
        internal SuccessFailResult addConditionByUniqueField(T pData, string pUniqueName = "") {
            Type tEntity = typeof(T);
            PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
            if (tPropertyInfos == null || tPropertyInfos.Length == 0) {
                return SuccessFailResult.mDoNothing;
            }
            try {
                foreach (PropertyInfo ite in tPropertyInfos) {
                    if (ite.CanRead && ite.IsDefined(typeof(DBUniqueAttribute), true)
                        && ite.IsDefined(typeof(DBFieldAttribute), true)) {
                        DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        DBUniqueAttribute tDBUniqueAttr = Attribute.GetCustomAttribute(ite, typeof(DBUniqueAttribute)) as DBUniqueAttribute;
                        if (string.Compare(pUniqueName, tDBUniqueAttr.mUniqueName, true) != 0) {
                            continue;
                        }
                        var tName = getFieldRealName(ite).throwIfFalseOrNothing().mValue;
                        object tValue = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(pData, null)).throwIfFalseOrNothing().mValue;
                        this.mDBAgent.addCondition2(tName, CompareType.be, tValue, ite.Name);
                    }
                }
                return SuccessFailResult.mSuccess;
            } catch (Exception e) {
                return SuccessFailResult.createExceptionFail(e);
            }
        }
		

		/// <summary>
		/// Checks length only. With a positive DBField.mLength, a non-null value whose ToString()
		/// is longer is cancelled with a message naming the field: mLength 10 and "ABCDEFGHIJK" (11
		/// characters) cancels, while ten characters pass. Numbers are measured the same way, so
		/// 12345 counts as 5 characters. A null or zero mLength skips the check, null values pass,
		/// and a null attribute ends as an exception result.
		/// </summary>
		protected OKCancelResult<object> checkConditionValue(string pFieldName, DBFieldAttribute pDBFieldAttr, object pValue)
		{
			try
			{
				if ((pDBFieldAttr.mLength ?? 0) > 0 && pValue != null)
				{
					if (pValue.ToString().Length > pDBFieldAttr.mLength)
					{
						return OKCancelResult<object>.createCancel($"The length of the field [{pFieldName}] value exceeds the limit");
					}
				}
				return OKCancelResult<object>.createOK(pValue);

			}
			catch (Exception e)
			{
				return OKCancelResult<object>.createExceptionUnknown(e);
			}
		}

		/// <summary>
		/// True once at least one field has been registered in the compare table.
		/// </summary>
		protected bool haveConditionNeedField()
		{
			return mConditionFieldAndCompareType != null && mConditionFieldAndCompareType.Count > 0;
		}
		/// <summary>
		/// Looks up by property name and returns Yes with the registered compare type, or No when
		/// the table is empty or the name is absent.
		/// </summary>
		protected YesNoResult<CompareType> getConditionNeedFieldDefind(PropertyInfo pProp)
		{
			if (mConditionFieldAndCompareType != null && mConditionFieldAndCompareType.Count > 0)
			{
				if (mConditionFieldAndCompareType.ContainsKey(pProp.Name))
				{
					return YesNoResult<CompareType>.createYes(mConditionFieldAndCompareType[pProp.Name]);
				}
			}
			return YesNoResult<CompareType>.mNo;
		}
		/// <summary>
		/// Yes means the field counts as changed and should become a condition. Fields marked
		/// mNotCheckOriginalValue always count; otherwise the result of the equality check against
		/// _OriginalData is reversed, so equal gives No and different gives Yes. A holder without
		/// _OriginalData makes the check answer No, so each of its fields counts as changed.
		/// </summary>
		protected YesNoResult checkFieldChangedForCondition(T pData, PropertyInfo pProp, DBFieldAttribute pAttr)
		{
			if (pAttr != null)
			{
				if (pAttr.mNotCheckOriginalValue)
				{
					return YesNoResult.mYes;
				}
			}
			YesNoResult tResult = checkEqualWithOriginalForCondition(pData, pProp);
			return tResult.toReversal();
		}

		/// <summary>
		/// Rebuilds the agent's conditions for one named condition set. Each readable DBField
		/// property with a DBCondition whose mConditionName equals the name adds one condition,
		/// valued from mCondition, or from mCondition and mConditionFellow for a range. Returns
		/// DoNothing if the name is empty or no property matched, and Success otherwise.
		/// Exceptions, including over-length values, become a failed result, and conditions added
		/// before the failure stay on the agent.
		/// </summary>
		public SuccessFailResult addConditionByDefindFromInnerCondition(string pConditionDefindName)
		{
			if (string.IsNullOrEmpty(pConditionDefindName))
			{
				return SuccessFailResult.createDoNothing($"pConditionDefindName cannot be null or empty");
			}
			// Earlier agent conditions are dropped only after the name check passes, so an empty
			// name leaves them in place.
			this.clearDBAgentCondition();
			Type type = typeof(T);
			PropertyInfo[] propertyInfo = type.GetProperties();
			if (propertyInfo == null || propertyInfo.Length == 0)
			{
				return SuccessFailResult.mDoNothing;
			}
			try
			{
				bool haveValue = false;
				foreach (PropertyInfo ite in propertyInfo)
				{
					if (ite.CanRead && ite.IsDefined(typeof(DBConditionAttribute), true)
						&& ite.IsDefined(typeof(DBFieldAttribute), true))
					{
						DBConditionAttribute[] tConditionAttrs = Attribute.GetCustomAttributes(ite, typeof(DBConditionAttribute)) as DBConditionAttribute[];
						if (tConditionAttrs == null || tConditionAttrs.Length == 0)
						{
							continue;
						}
						DBConditionAttribute tConditionAttr = tConditionAttrs.FirstOrDefault(p1 => p1.mConditionName.Equals(pConditionDefindName));
						if (tConditionAttr == null)
						{
							continue;
						}

						DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
						if (tDBFieldAttr != null)
						{
							var tName = tDBFieldAttr.mDBFiledName;
							if (string.IsNullOrEmpty(tName))
							{
								tName = ite.Name;
							}

							///関連クラス用
							if (this.mDBAgent.mJoinParent)
							{
								if(ite.DeclaringType == type.BaseType)
								{
									tName = mDBAgent.getSecondObjectNameForUse()+"."+tName;
								}
								else
								{
									tName = mDBAgent.getObjectNameForUse() + "." + tName;
								}
							}

							// For between-type conditions the lower value comes from mCondition
							// and the upper from mConditionFellow: mCondition.Age = 20 and
							// mConditionFellow.Age = 30 gives the range 20 to 30 on that column.
							// Both values pass the length check before the range is added.
							switch (tConditionAttr.mCompareType)
							{
								case CompareType.bet:
								case CompareType.notbet:
									object tValueFrom = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
									object tValueTo = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(mConditionFellow, null)).throwIfFalseOrNothing().mValue;
									this.mDBAgent.addBetweenCondition3(tName, tValueFrom, tValueTo, LogicType.and, false);
									haveValue = true;
									break;
								default:
									// A DBCondition with a fixed mValue uses that literal and
									// ignores the holder; otherwise the holder's current value is
									// used even when it is null or a type default such as 0.
									if (string.IsNullOrEmpty(tConditionAttr.mValue))
									{
										object tValue = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
										this.mDBAgent.addCondition2(tName, tConditionAttr.mCompareType, tValue, tDBFieldAttr.mInfo);
										haveValue = true;
									}
									else
									{
										this.mDBAgent.addCondition2(tName, tConditionAttr.mCompareType, tConditionAttr.mValue, tDBFieldAttr.mInfo);
										haveValue = true;
									}
									break;
							}
						}
					}
				}//foreach

				// haveValue is set only when a condition was actually added, which lets callers
				// tell an unknown condition name from an empty search.
				if (!haveValue)
				{
					return SuccessFailResult.mDoNothing;
				}
				return SuccessFailResult.mSuccess;
			}
			catch (Exception e)
			{
				return SuccessFailResult.createResultByException(e);
			}
		}

		/// <summary>
		/// Builds the condition for "another row with the same unique values". Each DBUnique
		/// property adds column = value and each DBKey property adds column &lt;&gt; value, both
		/// from pData. A property that is both unique and key adds both conditions. All unique
		/// groups are combined, with no group-name filter.
		/// </summary>
		internal SuccessFailResult addConditionByUniqueExculdeKey(T pData)
		{
			Type tEntity = typeof(T);
			PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
			if (tPropertyInfos == null || tPropertyInfos.Length == 0)
			{
				return SuccessFailResult.mDoNothing;
			}
			try
			{
				foreach (PropertyInfo ite in tPropertyInfos)
				{
					if (ite.CanRead && ite.IsDefined(typeof(DBUniqueAttribute), true)
						&& ite.IsDefined(typeof(DBFieldAttribute), true))
					{
						DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
						if (tDBFieldAttr != null)
						{
							var tName = tDBFieldAttr.mDBFiledName;
							if (string.IsNullOrEmpty(tName))
							{
								tName = ite.Name;
							}
							object tValue = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(pData, null)).throwIfFalseOrNothing().mValue;
							this.mDBAgent.addCondition2(tName, CompareType.be, tValue, tDBFieldAttr.mInfo);
						}
					}
					if (ite.CanRead && ite.IsDefined(typeof(DBKeyAttribute), true)
						&& ite.IsDefined(typeof(DBFieldAttribute), true))
					{
						DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
						if (tDBFieldAttr != null)
						{
							var tName = tDBFieldAttr.mDBFiledName;
							if (string.IsNullOrEmpty(tName))
							{
								tName = ite.Name;
							}
							object tValue = checkConditionValue(tName, tDBFieldAttr, ite.GetValue(pData, null)).throwIfFalseOrNothing().mValue;
							this.mDBAgent.addCondition2(tName, CompareType.notbe, tValue, tDBFieldAttr.mInfo);
						}
					}
				}
				return SuccessFailResult.mSuccess;
			}
			catch (Exception e)
			{
				return SuccessFailResult.createExceptionFail(e);
			}
		}

        /// <summary>
        /// Connection members read straight from the agent and throw once mDBAgent has been
        /// cleared.
        /// </summary>
        public string mConnectionString
        {
            get
            {
                return mDBAgent.connectionString;
            }
        }

        public DbConnection mConnection
        {
            get
            {
                return mDBAgent.connection;
            }
        }

        public ConnectionManager mConnectionManager {
            get { return mDBAgent.mConnectionManager; }
        }

		/// <summary>
		/// Switches the armor to pDbType and rebuilds mFunctions. If no agent exists yet, one is
		/// created and the class attributes are read before the connection is bound; an existing
		/// agent is reused as it is and only rebound.
		/// </summary>
		public virtual SuccessFailResult createConnectionManager(SupportDb pDbType, DbConnection pConnection)
		{
			mDBType = pDbType;
			this.mFunctions = getArmorFunctionObject(pDbType);
			if (mDBAgent != null)
			{
				return mDBAgent.createConnectionManager(pDbType, pConnection);
			}
			else
			{
				mDBAgent = DBAgentFactory.getDBAgent(pDbType);
				parseClassAttribute();
				return mDBAgent.createConnectionManager(pDbType, pConnection);
			}

		}
        /// <summary>
        /// Starts a transaction on the agent; while it is open raiseAutoDataChangedEvent stays
        /// silent.
        /// </summary>
        public SuccessFailResult beginTran()
        {
            return mDBAgent.beginTransaction();
        }
        /// <summary>
        /// Setting null is ignored rather than detaching. A non-null value must be a DbTransaction,
        /// otherwise the cast throws, and it rebinds the agent to that transaction; a failed
        /// binding throws through throwIfFalse.
        /// </summary>
        public IDbTransaction mTran
        {
            get
            {
                return mDBAgent.dbTran;
            }
            set
            {
                if (value == null)
                {
                    return;
                }
                else
                {
                    mDBAgent.createConnectionManager(this.mDBType, (DbTransaction)value).throwIfFalse();
                }
            }
        }
        /// <summary>
        /// Same binding as the mTran setter but returns the result instead of throwing. A null
        /// transaction is reported as a fail, and the Debug.Assert fires only in debug builds.
        /// </summary>
        public SuccessFailResult bindTran(IDbTransaction pTran)
        {
            System.Diagnostics.Debug.Assert(mDBAgent != null, "The DBAgent cannot be empty");
            if (pTran == null)
            {
                return SuccessFailResult.createFail("DbTransaction object cannot null");
            }

            return mDBAgent.createConnectionManager(this.mDBType, (DbTransaction)pTran);
        }
        /// <summary>
        /// After a successful commit it raises eAutoDataChanged once with DataRowState.Added,
        /// whatever the transaction actually changed; a failed commit raises nothing.
        /// </summary>
        public SuccessFailResult commitTran() {
            var tResult = mDBAgent.commitTransaction(true);
            if (tResult.isTrue()) {
                ///自動変更通知
                if (eAutoDataChanged != null) {
                    eAutoDataChanged(this, new DADataAutoChangedEventArgs(DataRowState.Added));
                }
            }
            return tResult;
        }
        /// <summary>
        /// Tolerates a missing agent, so it can be called from cleanup paths after Dispose.
        /// </summary>
        public void rollbackTran()
		{
			if (mDBAgent != null)
			{
				mDBAgent.rollbackTransaction(true);
			}
		}

        /// <summary>
        /// Binds the agent to a shared TransactionProxy; a null proxy is a fail rather than an
        /// exception.
        /// </summary>
        public SuccessFailResult bindTranProxy(TransactionProxy pTran)
        {
            System.Diagnostics.Debug.Assert(mDBAgent != null, "DBAgent不能为空");
            if (pTran == null)
            {
                return SuccessFailResult.createFail("Transaction object cannot null");
            }

            return mDBAgent.createConnectionManager(pTran);
        }
        /// <summary>
        /// A null proxy keeps the current connection and returns DoNothing, so callers can pass an
        /// optional proxy straight through.
        /// </summary>
        public SuccessFailResult bindTranProxyIfNotNull(TransactionProxy pTranProxy)
        {
            if (pTranProxy == null)
            {
                return SuccessFailResult.mDoNothing;
            }

            return mDBAgent.createConnectionManager(pTranProxy);
        }
        /// <summary>
        /// Either starts a new proxy on the agent's connection manager or joins the given one, and
        /// on success returns that proxy, so the caller holds a single proxy object either way.
        /// pAutoCommit applies only when a new proxy is started.
        /// </summary>
        public SuccessFailResult<TransactionProxy> bindTranProxyOrBegin(TransactionProxy pTranProxy = null, bool pAutoCommit = false)
        {
            if (pTranProxy == null)
            {
				return mDBAgent.mConnectionManager.beginTransactionProxy(pAutoCommit);
            }
            else
            {
				return mDBAgent.createConnectionManager(pTranProxy).toSuccessFailResultT<TransactionProxy>(pTranProxy);
            }
        }
        public SuccessFailResult<TransactionProxy> beginTranProxy(bool pAutoCommit = false)
        {
			return mDBAgent.mConnectionManager.beginTransactionProxy(pAutoCommit);
        }

        /// <summary>
        /// On success it reports Added | Modified | Deleted together, because this method does not
        /// track which kinds of write ran under the proxy.
        /// </summary>
        public SuccessFailResult commitMyTranProxy(bool pCloseConnection = false)
        {
            var tResult = mDBAgent.commitMyTransactionProxy(pCloseConnection);
            if (tResult.isTrue())
            {
                ///自动变更通知
                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this, new DADataAutoChangedEventArgs(DataRowState.Added | DataRowState.Modified | DataRowState.Deleted));
                }
            }
            return tResult;
        }
        public void rollbackMyTranProxy(bool pCloseConnection = false)
        {
            if (mDBAgent != null)
            {
                mDBAgent.rollbackMyTransactionProxy(pCloseConnection);
            }
        }

        protected T _DefaultData;
		/// <summary>
		/// Appends without checking for duplicates; allowCreateParameter matches these names to
		/// property names ignoring case.
		/// </summary>
		public void addDefaultUpdateField(string pFieldName)
		{
			if (mDefaultUpdateField == null)
			{
				mDefaultUpdateField = new List<string>();
			}
			this.mDefaultUpdateField.Add(pFieldName);
		}
		/// <summary>
		/// Unlike setSubsetField this appends to the existing list instead of replacing it; a call
		/// with no names only makes sure the list exists.
		/// </summary>
		public void setDefaultUpdateFields(params string[] pDefaultUpdateFields)
		{
			if (mDefaultUpdateField == null)
			{
				mDefaultUpdateField = new List<string>();
			}
			if (pDefaultUpdateFields == null || pDefaultUpdateFields.Length == 0)
			{
				return;
			}
			this.mDefaultUpdateField.AddRange(pDefaultUpdateFields);
		}
		/// <summary>
		/// Property names that allowCreateParameter accepts without comparing against
		/// _OriginalData.
		/// </summary>
		internal List<string> mDefaultUpdateField;
		/// <summary>
		/// Lazily creates an empty default entity, with an empty _OriginalData when tracking is on;
		/// createMultiUpdateParameter reads the backing field, not this property.
		/// </summary>
		public T mDefaultData
		{
			get
			{
				if (_DefaultData == null)
				{
					this._DefaultData = getEmptyData();
					if (this.mUseOriginalValue)
					{
						_DefaultData._OriginalData = this.getEmptyData();
					}
				}
				return this._DefaultData;
			}
			set {
				this._DefaultData = value;
			}
		}
		/// <summary>
		/// Starts a new default entity with an explicit row state. Both it and its _OriginalData
		/// come from getEmptyData with the same pCreaterType, so they start equal and any later
		/// assignment shows up as a change.
		/// </summary>
		public void createDefaultData(DataRowState pState, object pCreaterType = null)
		{
			this._DefaultData = getEmptyData(pCreaterType);
			if (this.mUseOriginalValue)
			{
				//not copy!
				_DefaultData._OriginalData = this.getEmptyData(pCreaterType);
			}
			this._DefaultData.mRowState = pState;
		}
		/// <summary>
		/// Same as the overload above, but the new entity chooses its own row state through
		/// autoChangeRowState.
		/// </summary>
		public void createDefaultData(object pCreaterType = null)
		{
			this._DefaultData = getEmptyData(pCreaterType);
			if (this.mUseOriginalValue)
			{
				//not copy!
				_DefaultData._OriginalData = this.getEmptyData(pCreaterType);
			}
			this._DefaultData.autoChangeRowState();
		}
		/// <summary>
		/// Does nothing when no default entity exists yet; once the list has items, submit() sends
		/// the list instead of mDefaultData.
		/// </summary>
		public void addDefaultToList()
		{
			if (this._DefaultData != null)
			{
				if (mDefaultList == null)
				{
					mDefaultList = new DBList<T>();
				}
				mDefaultList.Add(this._DefaultData);
			}
		}
		protected DBList<T> mDefaultList;

		public List<string> mSubsetFields;

		/// <summary>
		/// Column name is DBField.mDBFiledName, or the property name when that is empty; a property
		/// without DBField yields a fail naming it, which the callers turn into an exception with
		/// throwIfFalseOrNothing.
		/// </summary>
		internal SuccessFailResult<string> getFieldRealName(PropertyInfo p)
		{
			DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
			if (tDBFieldAttr != null)
			{
				var tName = tDBFieldAttr.mDBFiledName;
				if (string.IsNullOrEmpty(tName))
				{
					tName = p.Name;
				}
				return SuccessFailResult<string>.createSuccess(tName);
			}
			else
			{
				return SuccessFailResult<string>.createFail("Field " + p.Name + " undefined <DBField> attribute");
			}
		}

		/// <summary>
		/// Replaces the list contents; a call with no names leaves it empty.
		/// </summary>
		public void setSubsetField(params string[] pSubsetFields)
		{
			if (mSubsetFields == null)
			{
				mSubsetFields = new List<string>();
			}
			if (mSubsetFields != null && mSubsetFields.Count > 0)
			{
				mSubsetFields.Clear();
			}
			if (pSubsetFields == null || pSubsetFields.Length == 0)
			{
				return;
			}
			mSubsetFields.AddRange(pSubsetFields);
		}

		/// <summary>
		/// Registers every readable DBKey + DBField column with the agent together with its
		/// mAutoIdentity flag. parseClassAttribute calls this only for DBTable classes, so a view
		/// class has no key columns registered.
		/// </summary>
		internal void addKeyField()
		{
			Type tEntity = typeof(T);
			PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
			if (tPropertyInfos == null || tPropertyInfos.Length == 0)
			{
				return;
			}
			foreach (PropertyInfo ite in tPropertyInfos)
			{
				if (ite.CanRead && ite.IsDefined(typeof(DBKeyAttribute), true)
					&& ite.IsDefined(typeof(DBFieldAttribute), true))
				{
					DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
					if (tDBFieldAttr != null)
					{
						var tName = getFieldName(ite, tDBFieldAttr);
						mDBAgent.addKeyField(tName, tDBFieldAttr.mAutoIdentity);
					}
				}
			}
		}

		/// <summary>
		/// Writes one entity according to its row state: Added, Deleted and Modified go through
		/// mFunctions' key-based methods, followed by commitStateChanged on success, and any other
		/// state returns DoNothing. On success the count is the agent's affectedRecord. A null
		/// entity or a view class throws, and virtual debug mode returns success without touching
		/// the database.
		/// </summary>
		internal SuccessFailResult<int> submitInternal(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist = false)
        {
            if (pEntity == null)
            {
                throw new DBProxyException("This method only supports entity classes inherited from EntityBase");
            }
            if (mIsDBView)
            {
                throw new DBProxyException("The view-type class does not support this operation");
            }
            if (mVirtualDebugMode)
            {
                return SuccessFailResult<int>.mSuccessResult;
            }
            EntityBase tEntity = (EntityBase)pEntity;
            switch (tEntity.mRowState)
            {
                case DataRowState.Added:
                    if (mFunctions.insertByKey(pEntity, pRaiseEvent, pNotCheckKeyExist) == false)
                    {
                        return SuccessFailResult<int>.createFailResult(this.info);
                    }
                    commitStateChanged(pEntity);
                    break;
                case DataRowState.Deleted:
                    if (mFunctions.deleteByKey(pEntity, pRaiseEvent) == false)
                    {
                        return SuccessFailResult<int>.createFailResult(this.info);
                    }
                    commitStateChanged(pEntity);
                    break;
                case DataRowState.Modified:
                    if (mFunctions.updateByKey(pEntity, pRaiseEvent) == false)
                    {
                        return SuccessFailResult<int>.createFailResult(this.info);
                    }
                    commitStateChanged(pEntity);
                    break;
                default:
                    return SuccessFailResult<int>.mDoNothing;
            }
            return SuccessFailResult<int>.createSuccess(this.mDBAgent.affectedRecord);
        }

        public SuccessFailResult<int> insertAndSubmit(T pEntity, bool pNotCheckKeyExist = false)
        {
            return insertAndSubmitInternal(pEntity, true, pNotCheckKeyExist);
        }
        /// <summary>
        /// Checks run in the order view, insert disabled, null entity, debug mode. The row state is
        /// then forced to Added whatever it was before, and only a fail result calls
        /// rollbackChanged on the entity; DoNothing leaves it as set.
        /// </summary>
        internal SuccessFailResult<int> insertAndSubmitInternal(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist)
        {
            if (this.mIsDBView)
            {
                throw new DBProxyException("The view-type class does not support this operation");
            }
            if (this.mDisableInsert)
            {
                throw new DBProxyException("The object insertion function is disabled");
            }
            if (pEntity == null)
            {
                throw new DBProxyException("This method only supports entity classes inherited from EntityBase");
            }
            if (mVirtualDebugMode)
            {
                return SuccessFailResult<int>.mSuccessResult;
            }

            EntityBase tEntity = pEntity;
            tEntity.mRowState = DataRowState.Added;
            SuccessFailResult<int> tResult = submitInternal(pEntity, pRaiseEvent, pNotCheckKeyExist);
            if (tResult.mResult == EMSuccessFail.fail)
            {
                tEntity.rollbackChanged();
            }
            return tResult;
        }

        /// <summary>
        /// Marks every entity for insert with setInsertNotEvent(true) before the debug-mode check,
        /// so even in virtual debug mode the states change. Then it submits the list with
        /// pSubsetName, which stays in mSubsetName afterwards, and rolls each entity back on
        /// failure. A null list throws NullReferenceException.
        /// </summary>
        public virtual SuccessFailResult<int> insertAllAndSubmit(List<T> pEntitys, string pSubsetName = "", bool disableTran = false)
        {
            if (mIsDBView)
            {
                throw new DBProxyException("The view class to like does not support this operation");
            }
            if (this.mDisableInsert)
            {
                throw new DBProxyException("To insert function is disabled");
            }

            pEntitys.ForEach(p => p.setInsertNotEvent(true));
            if (mVirtualDebugMode)
            {
                return SuccessFailResult<int>.mSuccessResult;
            }
            var tResult = submit(pEntitys, pSubsetName, disableTran);
            if (tResult.mResult == EMSuccessFail.fail)
            {
                pEntitys.ForEach(p => rollbackStateChanged(p));
            }
            return tResult;
        }


        public virtual SuccessFailResult<int> updateAndSubmit(T pEntity)
        {
            return updateAndSubmitInternal(pEntity, true);
        }
        /// <summary>
        /// Same pattern as the insert path: forces Modified, submits, and calls rollbackChanged
        /// only on a fail result. Here the debug-mode check comes before the state change.
        /// </summary>
        public virtual SuccessFailResult<int> updateAndSubmitInternal(T pEntity, bool pRaiseEvent)
        {
            if (mIsDBView)
            {
                throw new DBProxyException("The view-type class does not support this operation");
            }
            if (this.mDisableUpdate)
            {
                throw new DBProxyException("The object insertion function is disabled");
            }
            if (pEntity == null)
            {
                throw new DBProxyException("This method only supports entity classes inherited from EntityBase");
            }
            if (mVirtualDebugMode)
            {
                return SuccessFailResult<int>.mSuccessResult;
            }

            EntityBase tEntity = pEntity;
            tEntity.mRowState = DataRowState.Modified;
            SuccessFailResult<int> tResult = submitInternal(pEntity, pRaiseEvent);
            if (tResult.mResult == EMSuccessFail.fail)
            {
                tEntity.rollbackChanged();
            }
            return tResult;
        }

        /// <summary>
        /// Marks every entity for update with setUpdateNotEvent(false), then submits with an empty
        /// subset name, which also clears any earlier mSubsetName for later calls, and rolls each
        /// entity back on failure.
        /// </summary>
        public virtual SuccessFailResult<int> updateAllAndSubmit(List<T> pEntitys)
        {
            if (mIsDBView)
            {
                throw new DBProxyException("The view-type class does not support this operation");
            }
            if (this.mDisableUpdate)
            {
                throw new DBProxyException("The object insertion function is disabled");
            }

            if (mVirtualDebugMode)
            {
                return SuccessFailResult<int>.mSuccessResult;
            }

            pEntitys.ForEach(p => p.setUpdateNotEvent(false));
            var tResult = submit(pEntitys, "");
            if (tResult.mResult == EMSuccessFail.fail)
            {
                pEntitys.ForEach(p => rollbackStateChanged(p));
            }
            return tResult;
        }

        public virtual SuccessFailResult<int> deleteAndSubmit(T pEntity, bool pRaiseEvent = true)
        {
            return deleteAndSubmitInternal(pEntity, pRaiseEvent);
        }
        /// <summary>
        /// The state is set to Deleted before the debug-mode check, so in virtual debug mode the
        /// entity is left marked Deleted although nothing ran.
        /// </summary>
        internal virtual SuccessFailResult<int> deleteAndSubmitInternal(T pEntity, bool pRaiseEvent)
        {
            if (mIsDBView)
            {
                throw new DBProxyException("The view-type class does not support this operation");
            }
            if (this.mDisableDelete)
            {
                throw new DBProxyException("The object deletion function is disabled");
            }
            if (pEntity == null)
            {
                throw new DBProxyException("This method only supports entity classes inherited from EntityBase");
            }
            EntityBase tEntity = pEntity;
            tEntity.mRowState = DataRowState.Deleted;
            if (mVirtualDebugMode)
            {
                return SuccessFailResult<int>.mSuccessResult;
            }

            SuccessFailResult<int> tResult = submitInternal(pEntity, pRaiseEvent);
            if (tResult.mResult == EMSuccessFail.fail)
            {
                tEntity.rollbackChanged();
            }
            return tResult;
        }

        public SuccessFailResult<int> deleteAllAndSubmit(List<T> pEntitys, bool pRaiseEvent = true)
        {

            return deleteAllAndSubmitInternal(pEntitys, pRaiseEvent);
        }
        /// <summary>
        /// Marks all entities Deleted with setDeleteNotEvent and sends them straight to the list
        /// submitInternal, skipping autoChangeRowState; an exception becomes a failed result
        /// instead of escaping.
        /// </summary>
        internal SuccessFailResult<int> deleteAllAndSubmitInternal(List<T> pEntitys, bool pRaiseEvent)
        {
            if (mIsDBView)
            {
                throw new DBProxyException("The view-type class does not support this operation");
            }
            if (this.mDisableDelete)
            {
                throw new DBProxyException("The object deletion function is disabled");
            }

            if (mVirtualDebugMode)
            {
                return SuccessFailResult<int>.mSuccessResult;
            }

            pEntitys.ForEach(p => p.setDeleteNotEvent());
            try
            {
                var tResult = submitInternal(pEntitys, pRaiseEvent);
                if (tResult.mResult == EMSuccessFail.fail)
                {
                    pEntitys.ForEach(p => rollbackStateChanged(p));
                }
                return tResult;

            }
            catch (Exception e)
            {
                return SuccessFailResult<int>.createFailResultAutoConcat("deleteAllAndSubmit exception", e);
            }
        }
        //多テーブル関連のクラス用
        public SuccessFailResult<int> submit(DBList<T> pEntitys, string pSubsetName = "")
        {
            return submitInternal(pEntitys, true, pSubsetName);
        }
        public SuccessFailResult<int> submitWithTransaction(DBList<T> pEntitys, string pSubsetName = "")
        {
            return submitWithTransactionInternal(pEntitys, true, pSubsetName);
        }
        /// <summary>
        /// The combined row state is read from the DBList before submitting, while entities still
        /// carry their pending states. On success the list is recycled, eAutoDataChanged is raised
        /// with that state and the agent's affectedRecord is returned, so handlers hear the inner
        /// submit's event and this one. A failed result is returned as it is.
        /// </summary>
        public SuccessFailResult<int> submitInternal(DBList<T> pEntitys, bool pRaiseEvent, string pSubsetName = "")
        {
            var tList = pEntitys.getSubmitList();
            var tOperationGroup = pEntitys.getComprehensiveDataRowState();
            var tResult = submit(tList, pSubsetName, true);
            if (tResult.mResult == EMSuccessFail.success)
            {
                pEntitys.recycle();
                ///自動変更通知
                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this, new DADataAutoChangedEventArgs(tOperationGroup));
                }
                return SuccessFailResult<int>.createSuccessResult(mDBAgent.affectedRecord);
            }
            else
            {
                return tResult;
            }
        }
        public SuccessFailResult<int> submitWithTransactionInternal(DBList<T> pEntitys, bool pRaiseEvent, string pSubsetName = "")
        {
            var tList = pEntitys.getSubmitList();
            var tOperationGroup = pEntitys.getComprehensiveDataRowState();
            var tResult = submit(tList, pSubsetName, false);
            if (tResult.mResult == EMSuccessFail.success)
            {
                pEntitys.recycle();
                ///自動変更通知
                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this, new DADataAutoChangedEventArgs(tOperationGroup));
                }
                return SuccessFailResult<int>.createSuccessResult(mDBAgent.affectedRecord);
            }
            else
            {
                return tResult;
            }
        }
        /// <summary>
        /// Sets mSubsetName for the whole batch, where it stays for later calls; each entity then
        /// derives its row state through autoChangeRowState before the list submit runs with events
        /// on. Exceptions, including a null list, become a failed result.
        /// </summary>
        public SuccessFailResult<int> submit(List<T> pEntitys, string pSubsetName = "", bool disableTran = false)
        {
            try
            {
                mSubsetName = pSubsetName;
                pEntitys.ForEach(pEntity =>
                {
                    pEntity.autoChangeRowState();

                });
                return submitInternal(pEntitys, true, disableTran);
            }
            catch (Exception e)
            {
                return SuccessFailResult<int>.createFailResultAutoConcat("submit exception", e);
            }
        }
        #region submitInternal
        /// <summary>
        /// Queues one SQL string per table write on the agent and runs them all together. By row
        /// state, Added builds inserts (parent table first when joined), Deleted adds key
        /// conditions and a delete (plus one on the second table when joined), and Modified builds
        /// updates only from fields that pass the parameter rules. Entities whose operation is
        /// disabled are skipped without error, and Unchanged entities add nothing.
        /// </summary>
        internal SuccessFailResult<int> submitInternal(List<T> pEntitys, bool pRaiseEvent, bool disableTran = false)
        {
            if (mIsDBView)
            {
                SuccessFailResult<int>.createDoNothingResult("View object is not support");
            }
            // tCount counts statements queued since the last batch break; tOperationGroup ORs
            // together the states actually queued, so one insert plus one delete gives Added |
            // Deleted.
            bool hasSql = false;
            bool newThread = false;
            EntityBase tEntity = null;
            int tCount = 0;

            DataRowState tOperationGroup = DataRowState.Unchanged;
            foreach (var ite in pEntitys)
            {
                if (ite == null)
                {
                    SuccessFailResult<int>.createDoNothingResult("Entity object is not EntityBase subClass");
                }
                tEntity = (EntityBase)ite;
                // Each entity starts from empty agent elements so parameters and conditions from
                // the previous entity cannot reach its SQL.
                mDBAgent.clearElement();
                switch (tEntity.mRowState)
                {
                    case DataRowState.Added:
                        if (mDisableInsert)
                        {
                            continue;
                        }
                        if (this.mDBAgent.mJoinParent)
                        {
                            ///テーブル多数存在時

                            SuccessFailResult tCreateInsertResult = createParameterFromDataForParentClass(ite, true);
                            if (tCreateInsertResult.isTrue())
                            {
                                // Joined insert: parent-declared columns go into the parent insert
                                // built by createInsert(true). The agent is then cleared, and
                                // sub-class columns plus base-declared keys go into the main
                                // insert, so the key value reaches both tables.
                                this.mDBAgent.addSqlString(mDBAgent.createInsert(true), newThread);
                                hasSql = true;
                                newThread = false;
                                tCount++;
                                tOperationGroup |= DataRowState.Added;
                            }
                            mDBAgent.clearElement();
                            tCreateInsertResult = createParameterFromDataForSubClass(ite, true);
                            if (tCreateInsertResult.isTrue())
                            {
                                this.mDBAgent.addSqlString(mDBAgent.createInsert(false), newThread);
                                hasSql = true;
                                newThread = false;
                                tCount++;
                                tOperationGroup |= DataRowState.Added;
                            }
                        }
                        else
                        {
                            ///テーブル一つだけの時

                            SuccessFailResult tCreateInsertResult = createParameterFromData(ite, true);
                            if (tCreateInsertResult.isTrue())
                            {
                                this.mDBAgent.addSqlString(mDBAgent.createInsert(false), newThread);
                                hasSql = true;
                                newThread = false;
                                tCount++;
                                tOperationGroup |= DataRowState.Added;
                            }
                        }
                        break;
                    case DataRowState.Deleted:
                        if (mDisableDelete)
                        {
                            continue;
                        }
                        // Deletes need the key conditions; a failure throws out of this method,
                        // and submit and deleteAllAndSubmitInternal catch it as a failed result.
                        addKeyCondition(ite).throwIfFalse();
                        this.mDBAgent.addSqlString(mDBAgent.createDelete(), newThread);
                        if (this.mDBAgent.mJoinParent)
                        {
                            this.mDBAgent.addSqlString(mDBAgent.createDeleteSecondTable(), newThread);
                        }
                        hasSql = true;
                        newThread = false;
                        tCount++;
                        tOperationGroup |= DataRowState.Deleted;
                        break;
                    case DataRowState.Modified:
                        if (mDisableUpdate)
                        {
                            continue;
                        }
                        ///テーブル多数存在時

                        if (this.mDBAgent.mJoinParent)
                        {
                            // Joined update: sub-class columns update the main table, then
                            // parent-declared columns update the parent table, each with fresh key
                            // conditions. When createUpdate returns false or nothing, continue
                            // moves on to the next entity and skips the parent update as well.
                            SuccessFailResult tCreateInsertResult = createParameterFromDataForSubClass(ite, false);
                            addKeyCondition(ite);
                            if (tCreateInsertResult.isTrue())
                            {
                                var tUpdateSql = this.mDBAgent.createUpdate(false);
                                if (tUpdateSql.isFalseOrNothing())
                                {
                                    continue;
                                }
                                this.mDBAgent.addSqlString(tUpdateSql.mValue, newThread);
                                hasSql = true;
                                newThread = false;
                                tCount++;
                                tOperationGroup |= DataRowState.Modified;
                            }
                            ///テーブル多数存在時

                            mDBAgent.clearElement();
                            tCreateInsertResult = createParameterFromDataForParentClass(ite, false);
                            addKeyCondition(ite);
                            if (tCreateInsertResult.isTrue())
                            {
                                var tUpdateSql = this.mDBAgent.createUpdate(true);
                                if (tUpdateSql.isFalseOrNothing())
                                {
                                    continue;
                                }
                                this.mDBAgent.addSqlString(tUpdateSql.mValue, newThread);
                                hasSql = true;
                                newThread = false;
                                tCount++;
                                tOperationGroup |= DataRowState.Modified;
                            }
                        }
                        else
                        {
                            ///テーブル一つだけの時

                            addKeyCondition(ite);
                            SuccessFailResult tCreateInsertResult = createParameterFromData(ite, false);
                            if (tCreateInsertResult.isTrue())
                            {
                                var tUpdateSql = this.mDBAgent.createUpdate(false);
                                if (tUpdateSql.isFalseOrNothing())
                                {
                                    continue;
                                }
                                this.mDBAgent.addSqlString(tUpdateSql.mValue, newThread);
                                hasSql = true;
                                newThread = false;
                                tCount++;
                                tOperationGroup |= DataRowState.Modified;
                            }
                        }

                        break;
                    default:
                        break;
                }
                // Once more than 1000 statements have been counted, the next one is queued with
                // newThread = true and the counter restarts: with single-table writes, statement
                // 1002 opens a new group. A joined insert counts two statements per entity.
                if (tCount > 1000)
                {
                    newThread = true;
                    tCount = 0;
                }
            }

            if (hasSql)
            {
                // In virtual debug mode nothing runs and affectedRecord is set to the counter,
                // which holds only the statements queued since the last batch break.
                if (mVirtualDebugMode)
                {
                    mDBAgent.affectedRecord = tCount;
                }
                else
                {
                    try
                    {
                        // Runs every queued statement. On success Deleted entities are removed
                        // from the caller's list and the remaining ones have their changes
                        // committed. On failure the exception message is returned and entity
                        // states are left as they are; callers such as insertAllAndSubmit roll
                        // them back.
                        mDBAgent.executeMySqlList(true, disableTran).throwIfFalse();
                        pEntitys.RemoveAll(p => deleteConfirm(p));
                        pEntitys.ForEach(p => commitStateChanged(p));
                    }
                    catch (Exception e)
                    {
                        return SuccessFailResult<int>.createFailResult(e.Message);
                    }
                }
            }
            // The event fires even when nothing was queued, in which case tOperationGroup is still
            // Unchanged.
            if (pRaiseEvent)
            {
                ///自動変更通知
                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this, new DADataAutoChangedEventArgs(tOperationGroup));
                }
            }
            return SuccessFailResult<int>.createSuccessResult(mDBAgent.affectedRecord);
        }
        #endregion

        /// <summary>
        /// Chooses update or insert by asking mFunctions.existByKey, sets the entity's state
        /// accordingly, and runs the single-entity submit with pNotCheckKeyExist = true.
        /// </summary>
        public SuccessFailResult<int> autoUpdateOrInsert(T pData)
        {
            if (mFunctions.existByKey(pData))
            {
                pData.setUpdate();
            }
            else
            {
                pData.setInsert();
            }
            return submitInternal(pData, true, true);
        }
        protected void rollbackStateChanged(T pData)
		{
			pData.rollbackChanged();
		}

		/// <summary>
		/// commitChanged receives the tracking flag so the entity knows whether an original-value
		/// copy is kept.
		/// </summary>
		protected void commitStateChanged(T pData)
		{
			pData.commitChanged(mUseOriginalValue);
		}
        internal void addSelectFromData(string pSubsetName)
        {
            // The subset name stays set after this call and also affects later loads and updates.
            mSubsetName = pSubsetName;
            addSelectFromDataInner();
        }
        internal void addSelectFromData()
        {
            addSelectFromDataInner();
        }
        [Obsolete("使用addSelectFromData代替")]
        internal void addSelectFromDataForSubsetName()
		{
			addSelectFromDataInner();
		}

		/// <summary>
		/// Clears the agent's select list and adds one column per readable DBField property. With
		/// mSubsetName set, only properties whose DBReadSubset name equals it are taken.
		/// Base-declared columns of a joined class are prefixed with the parent object name, and
		/// DBOrder properties also add an order entry under the unprefixed name. Returns DoNothing
		/// with info when no column ended up selected.
		/// </summary>
		internal SuccessFailResult addSelectFromDataInner()
		{
			SuccessFailResult tResult = SuccessFailResult.createDoNothing();
			Type tEntity = typeof(T);
			PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
			if (tPropertyInfos == null || tPropertyInfos.Length == 0)
			{
				return tResult.setInfo("Object " + tEntity.Name + " No field");
			}
			try
			{
				mDBAgent.clearSelect();
				foreach (PropertyInfo ite in tPropertyInfos)
				{
					if (!(ite.IsDefined(typeof(DBFieldAttribute), true) && ite.CanRead))
					{
						continue;
					}
					// A readable DBField property without a setter throws, even one outside the
					// active subset, because loaded rows are written back through each selected
					// property.
					if (!ite.CanWrite)
					{
						throw new DBProxyException("The db field [" + ite.Name + "] must be writable");
					}
					DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
					if (tDBFieldAttr == null)
					{
						continue;
					}
					var tName = getFieldName(ite, tDBFieldAttr);
					if (!string.IsNullOrEmpty(mSubsetName))
					{
						if (!ite.IsDefined(typeof(DBReadSubsetAttribute), true))
						{
							continue;
						}
						YesNoResult tFound = YesNoResult.createUnknown();
						foreach (Attribute tAttr in Attribute.GetCustomAttributes(ite, typeof(DBReadSubsetAttribute)))
						{
							DBReadSubsetAttribute tSubsetAttr = tAttr as DBReadSubsetAttribute;
							// This subset match uses ==, so it is case-sensitive, whereas
							// compareSubsetNameIfHave at read time ignores case.
							if (tSubsetAttr.mSubsetName == mSubsetName)
							{
								tFound.setYes();
								break;
							}
						}
						if (tFound.isNoOrUnknown())
						{
							continue;
						}
					}
					if (mDBAgent.mJoinParent && ite.DeclaringType == tEntity.BaseType)
					{
						mDBAgent.addSelect(mDBAgent.getSecondObjectNameForUse() + "." + tName);
					}
					else
					{
						mDBAgent.addSelect(tName);
					}
					if (ite.IsDefined(typeof(DBOrderAttribute), true))
					{
						DBOrderAttribute tOrderAttr = Attribute.GetCustomAttribute(ite, typeof(DBOrderAttribute)) as DBOrderAttribute;
						mDBAgent.addOrderInternal(tName, tOrderAttr.mASC, tOrderAttr.mIndex);
					}
				}
				if (mDBAgent.mSelects == null || mDBAgent.mSelects.Count <= 0)
				{
					return tResult.setInfo("Object " + tEntity.Name + " No available db field for select");
				}
				return tResult.setSuccess();
			}
			catch (Exception e)
			{
				return SuccessFailResult.createResultByException("addSelectFromDataInner failed", e);
			}
		}

		/// <summary>
		/// The pSubsetName overloads overwrite mSubsetName only when given a non-empty name. Calls
		/// with two arguments bind to the overloads without pSubsetName and keep whatever
		/// mSubsetName is already set.
		/// </summary>
		internal SuccessFailResult createParameterFromData(T pData, bool pInsert, string pSubsetName = "")
		{
			if (!string.IsNullOrEmpty(pSubsetName))
			{
				mSubsetName = pSubsetName;
			}
			return createParameterFromDataInner(pData, pInsert, EMCreateParameterTypeFromData.all);
		}
		internal SuccessFailResult createParameterFromData(T pData, bool pInsert)
		{
			return createParameterFromDataInner(pData, pInsert, EMCreateParameterTypeFromData.all);
		}
		internal SuccessFailResult createParameterFromDataForSubClass(T pData, bool pInsert, string pSubsetName = "")
		{
			if (!string.IsNullOrEmpty(pSubsetName))
			{
				mSubsetName = pSubsetName;
			}
			return createParameterFromDataInner(pData, pInsert, EMCreateParameterTypeFromData.onlySub);
		}
		internal SuccessFailResult createParameterFromDataForSubClass(T pData, bool pInsert)
		{
			return createParameterFromDataInner(pData, pInsert, EMCreateParameterTypeFromData.onlySub);
		}
		internal SuccessFailResult createParameterFromDataForParentClass(T pData, bool pInsert, string pSubsetName = "")
		{
			if (!string.IsNullOrEmpty(pSubsetName))
			{
				mSubsetName = pSubsetName;
			}
			return createParameterFromDataInner(pData, pInsert, EMCreateParameterTypeFromData.onlyParent);
		}
		internal SuccessFailResult createParameterFromDataForParentClass(T pData, bool pInsert)
		{
			return createParameterFromDataInner(pData, pInsert, EMCreateParameterTypeFromData.onlyParent);
		}
		/// <summary>
		/// Adds value parameters to the agent for one entity. Identity and read-only columns never
		/// appear. For inserts every remaining column is sent, DB-function columns as their
		/// expression. For updates, keys and insert-only columns are skipped, subsets filter
		/// through DBUpdateSubset, and with tracking on unchanged values are dropped. Returns
		/// Success only if the agent ends with at least one parameter.
		/// </summary>
		internal SuccessFailResult createParameterFromDataInner(T pData, bool pInsert, EMCreateParameterTypeFromData pCreateParameterType)
		{
			try
			{
				SuccessFailResult tResult = SuccessFailResult.createDoNothing();
				Type tEntity = typeof(T);
				PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
				if (tPropertyInfos == null || tPropertyInfos.Length == 0)
				{
					tResult.setInfo("Object " + tEntity.Name + " No field");
				}
				foreach (PropertyInfo ite in tPropertyInfos)
				{
					if (!(ite.IsDefined(typeof(DBFieldAttribute), true) && ite.CanRead))
					{
						continue;
					}
					DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
					if (tDBFieldAttr == null)
					{
						continue;
					}
					var tName = getFieldName(ite, tDBFieldAttr);
					if (tDBFieldAttr.mAutoIdentity || tDBFieldAttr.mReadonly)
					{
						continue;
					}
					// Joined example: base OrderBase declares key Id and Name, Order declares Qty.
					// onlyParent sends Id and Name on insert and Name on update; onlySub sends Id
					// and Qty on insert and only Qty on update. Only T's direct base counts as
					// parent, so properties from a grandparent go with the sub class.
					if (pCreateParameterType == EMCreateParameterTypeFromData.onlyParent && ite.DeclaringType != tEntity.BaseType)
					{
						continue;
					}
					if (pInsert)
					{
						if (pCreateParameterType == EMCreateParameterTypeFromData.onlySub
							&& !ite.IsDefined(typeof(DBKeyAttribute), true)
							&& ite.DeclaringType == tEntity.BaseType)
						{
							continue;
						}
						if (tDBFieldAttr.mIsDBFunction)
						{
							mDBAgent.addValueParamterWithInternal(tName, tDBFieldAttr.mDBFunctionExpression, ite.PropertyType, tDBFieldAttr, EMParameterType.function);
						}
						else
						{
							mDBAgent.addValueParamterWithInternal(tName, ite.GetValue(pData, null), ite.PropertyType, tDBFieldAttr);
						}
					}
					else
					{
						if (ite.IsDefined(typeof(DBKeyAttribute), true) || tDBFieldAttr.mInsertonly)
						{
							continue;
						}
						if (!string.IsNullOrEmpty(mSubsetName))
						{
							if (!ite.IsDefined(typeof(DBUpdateSubsetAttribute), true))
							{
								continue;
							}
							DBUpdateSubsetAttribute tDBUpdateSubsetAttr = Attribute.GetCustomAttribute(ite, typeof(DBUpdateSubsetAttribute)) as DBUpdateSubsetAttribute;
							// Update subsets compare mSubsetUpdateName ignoring case; a property
							// outside the active subset is left out of the update.
							if (tDBUpdateSubsetAttr == null || string.Compare(mSubsetName, tDBUpdateSubsetAttr.mSubsetUpdateName, true) != 0)
							{
								continue;
							}
						}
						if (pCreateParameterType == EMCreateParameterTypeFromData.onlySub && ite.DeclaringType == tEntity.BaseType)
						{
							continue;
						}
						if (tDBFieldAttr.mIsDBFunction)
						{
							mDBAgent.addValueParamterWithInternal(tName, tDBFieldAttr.mDBFunctionExpression, ite.PropertyType, tDBFieldAttr, EMParameterType.function);
						}
						else
						{
							// The field is skipped when both values are null or when Equals or ==
							// says they match: Name "A" in both entity and _OriginalData is
							// skipped, while null versus "A" is sent. The values are boxed, so ==
							// only compares references and Equals decides.
							if (mUseOriginalValue && !tDBFieldAttr.mNotCheckOriginalValue && pData._OriginalData != null)
							{
								object tValue = ite.GetValue(pData, null);
								object tOriginalValue = ite.GetValue(pData._OriginalData, null);
								if (tValue == null && tOriginalValue == null)
								{
									continue;
								}
								if (tValue != null && tOriginalValue != null)
								{
									if (tValue.Equals(tOriginalValue) || tValue == tOriginalValue)
									{
										continue;
									}
								}
							}
							mDBAgent.addValueParamterWithInternal(tName, ite.GetValue(pData, null), ite.PropertyType, tDBFieldAttr);
						}
					}
				}
				// Counts all of the agent's parameters, not only those added by this call, so
				// leftovers from earlier work would count too; submitInternal calls clearElement
				// before each build.
				if (mDBAgent.mParameters == null || mDBAgent.mParameters.Count <= 0)
				{
					return tResult.setInfo("Object " + tEntity.Name + " No available db field");
				}
				return tResult.setSuccess();
			}
			catch (Exception e)
			{
				return SuccessFailResult.createResultByException("createParameterFromDataInner failed", e);
			}
		}

		/// <summary>
		/// Returns an already completed failed task instead of throwing when no agent exists.
		/// </summary>
		public Task<SuccessFailResult<object>> getIdentityAsync()
		{
			if (mDBAgent == null)
			{
				return Task.FromResult(SuccessFailResult<object>.createFail("DBAgent object cannot be empty"));
			}
			return mDBAgent.getIdentityAsync();
		}

		/// <summary>
		/// Adds SET parameters for a multi-row update from the _DefaultData field, which must
		/// already exist because GetValue on a null target throws. It takes readable non-key
		/// DBField + DBUpdateMulti columns, minus identity, insert-only and read-only ones. An
		/// empty pMultiUpdateName takes every such column; otherwise mMultiUpdateName must match
		/// ignoring case.
		/// </summary>
		internal void createMultiUpdateParameter(string pMultiUpdateName)
		{
			Type tEntity = typeof(T);
			PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
			if (tPropertyInfos == null || tPropertyInfos.Length == 0)
			{
				return;
			}
			foreach (PropertyInfo ite in tPropertyInfos)
			{
				if (ite.CanRead && ite.IsDefined(typeof(DBFieldAttribute), true)
						 && ite.IsDefined(typeof(DBUpdateMultiAttribute), true)
						 && !ite.IsDefined(typeof(DBKeyAttribute), true))
				{
					DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
					DBUpdateMultiAttribute tDBUpdateSubsetAttr = Attribute.GetCustomAttribute(ite, typeof(DBUpdateMultiAttribute)) as DBUpdateMultiAttribute;
					if (tDBFieldAttr == null || tDBFieldAttr.mAutoIdentity || tDBFieldAttr.mInsertonly || tDBFieldAttr.mReadonly)
					{
						continue;
					}
					if (tDBUpdateSubsetAttr != null)
					{
						if (string.IsNullOrEmpty(pMultiUpdateName) || string.Equals(tDBUpdateSubsetAttr.mMultiUpdateName, pMultiUpdateName, StringComparison.OrdinalIgnoreCase))
						{
							var tName = tDBFieldAttr.mDBFiledName;
							if (string.IsNullOrEmpty(tName))
							{
								tName = ite.Name;
							}
							if (tDBFieldAttr.mIsDBFunction)
							{
								mDBAgent.addValueParamterWithInternal(tName, tDBFieldAttr.mDBFunctionExpression, ite.PropertyType, tDBFieldAttr, EMParameterType.function);
							}
							else
							{
								mDBAgent.addValueParamterWithInternal(tName, ite.GetValue(this._DefaultData, null), ite.PropertyType, tDBFieldAttr);
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// pDb is not consulted: DBArmorFunction serves all database types.
		/// </summary>
		protected DBArmorFunction<T> getArmorFunctionObject(SupportDb pDb)
		{
            return new DBArmorFunction<T>(this);
		}
		/// <summary>
		/// All database types reach the default branch and get SqlDBArmorStatistics.
		/// </summary>
		protected DBArmorStatistics<T> getDBArmorStatistics(SupportDb pDb)
		{
            SupportDb db = pDb;
			switch (db)
			{
				default:
					return new SqlDBArmorStatistics<T>(this);
			}
		}

		/// <summary>
		/// The finalizer passes false, so it only drops references; the agent and entities are
		/// disposed only through Dispose().
		/// </summary>
		~DbArmorBase()
		{
			Dispose(false);
		}
		/// <summary>
		/// Suppresses finalization once managed cleanup has run, so the finalizer does not repeat
		/// it.
		/// </summary>
		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);

		}

		/// <summary>
		/// dispose the object resource
		/// </summary>
		/// <param name="pDisposing">invoke from .net framework</param>
		protected virtual void Dispose(bool pDisposing)
		{
			// The _disposed flag is set in finally, so a cleanup that throws is still not
			// repeated. With pDisposing true the agent, condition holders, default data and
			// default list are disposed; in both cases references are cleared, so later members
			// that use mDBAgent throw NullReferenceException.
			if (this._disposed)
			{
				return;
			}
			try
			{
				if (pDisposing)
				{
					if (mDBAgent != null)
					{
						mDBAgent.Dispose();
					}
					if (this._LinkObject != null)
					{
						_LinkObject.Clear();
					}
					if (_Condition1 != null)
					{
						_Condition1.Dispose();
					}
					if (_ConditionFellow != null)
					{
						_ConditionFellow.Dispose();
					}
					if (_DefaultData != null)
					{
						_DefaultData.Dispose();
					}
					if (mDefaultList != null)
					{
						mDefaultList.Dispose();
					}
				}
				mDefaultList = null;
				this._DefaultData = null;
				this.mFunctions = null;
				mDBAgent = null;
				this._LinkObject = null;
				mStatistics = null;
				mOutput = null;
				_Condition1 = null;
				_ConditionFellow = null;
			}
			finally
			{
				this._disposed = true;
			}
		}


		/// <summary>
		/// Checks the table named by mTableName, which parseClassAttribute takes from DBTable or
		/// DBView.
		/// </summary>
		public YesNoResult tableExist()
		{
			return tableExist(mTableName);
		}

		public YesNoResult tableExist(string pTableName)
		{
			return mDBAgent.tableExist(pTableName);
		}
		/// <summary>
		/// mVirtualDebugMode makes the write methods return success without executing SQL; the
		/// three mDisable flags make the ...AndSubmit methods throw and make the list submit skip
		/// those rows. parseClassAttribute sets every flag below except this one.
		/// </summary>
		public bool mVirtualDebugMode = false;
		public bool mDisableUpdate = false;
		public bool mDisableInsert = false;
		public bool mDisableDelete = false;
		/// <summary>
		/// When true, loaded and newly created entities get an _OriginalData twin, and updates send
		/// only fields that differ from it.
		/// </summary>
		public bool mUseOriginalValue = false;
		/// <summary>
		/// Set for DBView classes; the ...AndSubmit methods throw while it is true.
		/// </summary>
		public bool mIsDBView = false;
		///<summary>
		///DB片段名称
		///</summary>
		public string mSubsetName { get; set; }
		/// <summary>
		/// Defaults to Mysql; the protected parameterless constructor uses Mysql as well.
		/// </summary>
		protected SupportDb mDBType = SupportDb.Mysql;
		public SupportDb currentDBType
		{
			get {
				return mDBType; 
			}
			set {
				mDBType = value; 
			}
		}
		/// <summary>
		/// The subset name is set after the chained constructor has already read the class
		/// attributes and bound the connection.
		/// </summary>
		public DbArmorBase(SupportDb currentDBType, string pConnectionString, string pSubsetName)
			: this(currentDBType, pConnectionString)
		{
			mSubsetName = pSubsetName;
		}
		/// <summary>
		/// The strong-name check in DbArmorBase(bool) runs first; then the helpers are built, the
		/// agent is created and connected by connection string, and the class attributes are read
		/// last because they write the table name and key columns into the agent.
		/// </summary>
		public DbArmorBase(SupportDb currentDBType, string pConnectionString) : this(true)
		{
			mDBType = currentDBType;
			mFunctions = getArmorFunctionObject(mDBType);
			mOutput = new DBOutput<T>(this);
			mStatistics = getDBArmorStatistics(mDBType);
			_DBAgent = DBAgentFactory.getDBAgent(mDBType);
            _DBAgent.createConnectionManager(mDBType, pConnectionString);
            parseClassAttribute();
        }

        public DbArmorBase(SupportDb currentDBType, DbConnection pConnection) : this(true)
        {
            mDBType = currentDBType;
            mFunctions = getArmorFunctionObject(mDBType);
            mOutput = new DBOutput<T>(this);
            mStatistics = getDBArmorStatistics(mDBType);
            mDBAgent = DBAgentFactory.getDBAgent(mDBType);
            mDBAgent.createConnectionManager(currentDBType, pConnection);
            parseClassAttribute();
        }
        /// <summary>
        /// The cast throws InvalidCastException when the connection is not a DbConnection.
        /// </summary>
        public DbArmorBase(SupportDb currentDBType, IDbConnection pConnection) : this(currentDBType, (DbConnection)pConnection)
        {
        }
        /// <summary>
        /// Every other constructor chains here, so any armor construction throws SecurityException
        /// when MyStrongNamePermission.strongNamePermission() returns false.
        /// </summary>
        public DbArmorBase(bool pDefault)
		{
			if (!MyStrongNamePermission.strongNamePermission())
			{
				throw new System.Security.SecurityException("Strong name validation is invalid");
			}
		}
        /// <summary>
        /// Creates an agent without binding a connection; createConnectionManager must be called
        /// before any database work.
        /// </summary>
        protected DbArmorBase() : this(true)
        {
            mDBType = SupportDb.Mysql;
            mFunctions = getArmorFunctionObject(mDBType);
            mOutput = new DBOutput<T>(this);
            mStatistics = getDBArmorStatistics(mDBType);
            mDBAgent = DBAgentFactory.getDBAgent(mDBType);
            parseClassAttribute();
        }

		/// <summary>
		/// With pSearchLink true, link classes are searched during construction, including the
		/// assemblies of the objects in pSearchObject.
		/// </summary>
		public DbArmorBase(SupportDb currentDBType, string pConnectionString, bool pSearchLink, List<object> pSearchObject = null) : this(currentDBType, pConnectionString)
		{
			if (pSearchLink)
			{
				_SearchObject = pSearchObject;
				searchLink();
			}
		}
		/// <summary>
		/// First checks only attributes declared on T itself; if neither DBView nor DBTable is
		/// found it retries once with inherited attributes. DBView makes the armor read-only with
		/// tracking off. DBTable enables writes, takes mUseOriginalValue from the attribute, joins
		/// with the base class's table when mJoinParent is set, and registers the key columns.
		/// </summary>
		protected void parseClassAttribute(bool pCheckHerit = false)
		{
			Type type = typeof(T);
			if (type.IsDefined(typeof(DBViewAttribute), pCheckHerit))
			{
				object[] ortrs = type.GetCustomAttributes(typeof(DBViewAttribute), true);
				if (ortrs.Length > 0)
				{
					DBViewAttribute tDBView = ortrs[0] as DBViewAttribute;
					this.mTableName = tDBView.mTableName;
					this.mDBAgent.objectName = this.mTableName;
					this.mDisableInsert = true;
					this.mDisableUpdate = true;
					this.mDisableDelete = true;
					this.mUseOriginalValue = false;
					this.mIsDBView = true;
				}
			}
			else if (type.IsDefined(typeof(DBTableAttribute), pCheckHerit))
			{
				object[] ortrs = type.GetCustomAttributes(typeof(DBTableAttribute), true);
				if (ortrs.Length > 0)
				{
					DBTableAttribute tDBView = ortrs[0] as DBTableAttribute;
					this.mTableName = tDBView.mTableName;
					this.mDBAgent.objectName = this.mTableName;
					this.mDisableInsert = false;
					this.mDisableUpdate = false;
					this.mDisableDelete = false;
					this.mUseOriginalValue = tDBView.mUseOriginalValue;
					this.mIsDBView = false;
					///継承のクラス対応
					if (tDBView.mJoinParent)
					{
						// The join is configured only when T's direct base type carries its own
						// DBTable; otherwise no join is set and the class works as a single table.
						var tJoin = paraseParentClass(type.BaseType);
						if (tJoin.isTrue())
						{
							this.mDBAgent.setJoin(tDBView.mJoinParent, tJoin.mValue, tDBView.mJoinTarget);
						}
					}

					addKeyField();
				}
			}
			else if (!pCheckHerit)
			{
				parseClassAttribute(true);
			}
		}
		/// <summary>
		/// Returns the base type's table name when it carries DBTable, and DoNothing otherwise.
		/// </summary>
		protected SuccessFailResult<string> paraseParentClass(Type pType)
		{
			if (pType.IsDefined(typeof(DBTableAttribute), true))
			{
				object[] ortrs = pType.GetCustomAttributes(typeof(DBTableAttribute), true);
				if (ortrs.Length > 0)
				{
					DBTableAttribute tDBTable = ortrs[0] as DBTableAttribute;
					string tTableName = tDBTable.mTableName;
					return SuccessFailResult<string>.createSuccess(tTableName);
				}
			}
			return SuccessFailResult<string>.mDoNothing;
		}

		private bool _disposed = false;


		/// <summary>
		/// join processor:called when entity performance-insert
		/// </summary>
		/// <param name="pLinkData">target: have value when fetch back state is true:</param>
		protected void callLinkInsert(object pLinkData, IDbTransaction pTrans)
		{
			// Each link type is created through its parameterless constructor, called with this
			// armor as sender and the given transaction, and disposed in finally; an exception
			// from the link still reaches the caller. A type without a public parameterless
			// constructor makes Activator throw.
			if (_LinkObject == null || !(_LinkObject.Count > 0))
			{
				return;
			}
			foreach (var ite in _LinkObject)
			{
				IDBLink tInstance = Activator.CreateInstance(ite) as IDBLink;
				try
				{
					tInstance.linkInsert(this, pLinkData, pTrans);
				}
				finally
				{
					tInstance.Dispose();
				}
			}
		}
		/// <summary>
		/// join processor:called when entity performance-update
		/// </summary>
		/// <param name="pLinkData">target: have value when fetch back state is true:</param>
		protected void callLinkUpdate(object pLinkData, IDbTransaction pTrans)
		{
			// Same per-type create, call, dispose sequence as callLinkInsert, for updates.
			if (_LinkObject == null || !(_LinkObject.Count > 0))
			{
				return;
			}
			foreach (var ite in _LinkObject)
			{
				IDBLink tInstance = Activator.CreateInstance(ite) as IDBLink;
				try
				{
					tInstance.linkUpdate(this, pLinkData, pTrans);
				}
				finally
				{
					tInstance.Dispose();
				}
			}
		}
		/// <summary>
		/// join processor:called when entity performance-delete
		/// </summary>
		/// <param name="pLinkData">target: have value when fetch back state is true:</param>
		protected void callLinkDelete(object pLinkData, IDbTransaction pTrans)
		{
			// Same per-type create, call, dispose sequence as callLinkInsert, for deletes.
			if (_LinkObject == null || !(_LinkObject.Count > 0))
			{
				return;
			}
			foreach (var ite in _LinkObject)
			{
				IDBLink tInstance = Activator.CreateInstance(ite) as IDBLink;
				try
				{
					tInstance.linkDelete(this, pLinkData, pTrans);
				}
				finally
				{
					tInstance.Dispose();
				}
			}
		}

		/// <summary>
		/// Unlike the other call helpers it runs searchLink itself, so it works on a new armor;
		/// when pTrans is null the links run without a transaction.
		/// </summary>
		public void callLinkSelect(object pLinkData, IDbTransaction pTrans = null)
		{
			searchLink();
			if (_LinkObject == null || !(_LinkObject.Count > 0))
			{
				return;
			}
			foreach (var ite in _LinkObject)
			{
				IDBLink tInstance = Activator.CreateInstance(ite) as IDBLink;
				try
				{
					tInstance.linkSelect(this, pLinkData, pTrans);
				}
				finally
				{
					tInstance.Dispose();
				}
			}
		}

		/// <summary>
		/// Stops at the first link that returns a non-empty message and returns it; an empty string
		/// means every link allows the delete.
		/// </summary>
		protected string callLinkDeleteCheck(object pLinkData, IDbTransaction pTrans)
		{
			if (_LinkObject == null || !(_LinkObject.Count > 0))
			{
				return string.Empty;
			}

			foreach (var ite in _LinkObject)
			{
				IDBLink tInstance = Activator.CreateInstance(ite) as IDBLink;
				try
				{
					string tResult = tInstance.linkDeleteCheck(this, pLinkData, pTrans);
					///trueの場合は、削除できない
					if (!string.IsNullOrEmpty(tResult))
					{
						return tResult;
					}
				}
				finally
				{
					tInstance.Dispose();
				}
			}
			return string.Empty;
		}
		/// <summary>
		/// Runs once per instance unless pForceRefresh is set. It builds a de-duplicated list of
		/// assemblies: the entry assembly, the runtime armor type's assembly, its base type's
		/// assembly when that is not the executing assembly, and those of the _SearchObject items.
		/// Assembly.GetEntryAssembly can return null under some hosts, and searchAssembly skips
		/// null.
		/// </summary>
		protected void searchLink(bool pForceRefresh = false)
		{
			if (_LinkObject != null)
			{
				if (!pForceRefresh)
				{
					return;
				}
			}
			_LinkObject = new List<Type>();
			System.Collections.Generic.List<Assembly> tSearchAssembies = new System.Collections.Generic.List<Assembly>();
			Assembly tCurrentAssembly = Assembly.GetEntryAssembly();
			if (!tSearchAssembies.Contains(tCurrentAssembly))
			{
				tSearchAssembies.Add(tCurrentAssembly);
			}
			tCurrentAssembly = Assembly.GetAssembly(this.GetType());
			if (!tSearchAssembies.Contains(tCurrentAssembly))
			{
				tSearchAssembies.Add(tCurrentAssembly);
			}
			if (this.GetType().BaseType != null)
			{
				Type tParentType = this.GetType().BaseType;
				tCurrentAssembly = Assembly.GetAssembly(tParentType);
				if (tCurrentAssembly != Assembly.GetExecutingAssembly())
				{
					if (!tSearchAssembies.Contains(tCurrentAssembly))
					{
						tSearchAssembies.Add(tCurrentAssembly);
					}
				}
			}
			if (_SearchObject != null)
			{
				foreach (var ite in _SearchObject)
				{
					tCurrentAssembly = Assembly.GetAssembly(ite.GetType());

					if (!tSearchAssembies.Contains(tCurrentAssembly))
					{
						tSearchAssembies.Add(tCurrentAssembly);
					}
				}
			}

			if (tSearchAssembies != null && tSearchAssembies.Count > 0)
			{
				tSearchAssembies.ForEach(searchAssembly);
			}
		}
		/// <summary>
		/// Adds each class whose DBLink names this runtime armor type or its direct base type, each
		/// type at most once. GetTypes throws ReflectionTypeLoadException when some types in the
		/// assembly cannot be loaded.
		/// </summary>
		private void searchAssembly(Assembly pAssembly)
		{
			if (pAssembly == null)
			{
				return;
			}

			foreach (Type ite in pAssembly.GetTypes())
			{
				if (ite.IsClass && ite.IsDefined(typeof(DBLinkAttribute), true))
				{
					object[] ortrs = ite.GetCustomAttributes(typeof(DBLinkAttribute), true);
					if (ortrs.Length > 0)
					{
						foreach (var ite1 in ortrs)
						{
							DBLinkAttribute tLink = ite1 as DBLinkAttribute;
							if (tLink.mLinkType == GetType())
							{
								if (!_LinkObject.Contains(ite))
								{
									_LinkObject.Add(ite);
									break;
								}
							}
							else
							{
								if (tLink.mLinkType == GetType().BaseType)
								{
									if (!_LinkObject.Contains(ite))
									{
										_LinkObject.Add(ite);
										break;
									}
								}
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Default link hooks do nothing, so an armor used as a link overrides only the hooks it
		/// needs.
		/// </summary>
		public virtual void linkInsert(object pLinkSender, object pLinkData, IDbTransaction pTrans)
		{
		}

		public virtual void linkUpdate(object pLinkSender, object pLinkData, IDbTransaction pTrans)
		{
		}

		public virtual void linkDelete(object pLinkSender, object pLinkData, IDbTransaction pTrans)
		{
		}

		public virtual void linkSelect(object pLinkSender, object pLinkData, IDbTransaction pTrans)
		{
		}

		/// <summary>
		/// An empty string means this link does not object to the delete.
		/// </summary>
		public virtual string linkDeleteCheck(object pLinkSender, object pLinkData, IDbTransaction pTrans)
		{
			return string.Empty;
		}

		/// <summary>
		/// Runs the link inserts before the entity insert inside one transaction. It starts and
		/// commits its own transaction when pTran is null, and otherwise binds to the caller's and
		/// leaves the commit to the caller. The insert itself runs with events off, and one Added
		/// event is raised here afterwards. On any exception its own transaction is rolled back and
		/// the exception is rethrown.
		/// </summary>
		public virtual void insertAndCallLink(T pData, IDbTransaction pTran = null, bool pNotCheckKeyExist = false)
		{
			try
			{
				searchLink();
				if (pTran == null)
				{
					beginTran();
				}
				else
				{
					bindTran(pTran);
				}
				callLinkInsert(pData, this.mTran);
				insertAndSubmitInternal(pData, false, pNotCheckKeyExist).throwIfFalse();
				if (pTran == null)
				{
					commitTran();
				}
				//自動変更通知
				if (eAutoDataChanged != null)
				{
					eAutoDataChanged(this, new DADataAutoChangedEventArgs(DataRowState.Added));
				}
			}
			catch (Exception e)
			{
				if (pTran == null)
				{
					rollbackTran();
				}

				throw e;
			}
		}

		/// <summary>
		/// Here the entities are inserted first and the links are called per entity afterwards, the
		/// reverse order of insertAndCallLink. A caller's transaction is attached through the mTran
		/// setter, which throws if the binding fails.
		/// </summary>
		public virtual void insertAllAndCallLink(List<T> pEntitys, IDbTransaction pTran = null)
		{
			try
			{
				searchLink();
				if (pTran == null)
				{
					beginTran();
				}
				else
				{
					this.mTran = pTran;
				}
				insertAllAndSubmit(pEntitys).throwIfFalse();
				foreach (var ite in pEntitys)
				{
					callLinkInsert(ite, this.mTran);
				}

				if (pTran == null)
				{
					commitTran();
				}

				//自動変更通知
				if (eAutoDataChanged != null)
				{
					eAutoDataChanged(this, new DADataAutoChangedEventArgs(DataRowState.Added));
				}
			}
			catch (Exception e)
			{
				if (pTran == null)
				{
					rollbackTran();
				}

				throw e;
			}
		}

		/// <summary>
		/// Same transaction handling as insertAndCallLink: link updates run first, then the entity
		/// update with events off, then one Modified event.
		/// </summary>
		public virtual void updateAndCallLink(T pData, IDbTransaction pTran = null)
		{
			try
			{
				searchLink();
				if (pTran == null)
				{
					beginTran();
				}
				else
				{
					this.mTran = pTran;
				}

				callLinkUpdate(pData, this.mTran);
				updateAndSubmitInternal(pData, false).throwIfFalse();
				if (pTran == null)
				{
					commitTran();
				}
				//自動変更通知
				if (eAutoDataChanged != null)
				{
					eAutoDataChanged(this, new DADataAutoChangedEventArgs(DataRowState.Modified));
				}
			}
			catch (Exception e)
			{
				if (pTran == null)
				{
					rollbackTran();
				}

				throw e;
			}
		}

		/// <summary>
		/// The delete check runs before any transaction and with a null transaction; a non-empty
		/// message returns a fail without touching data. Otherwise links delete first, then the
		/// entity is deleted with events on. A failed result rolls back its own transaction,
		/// exceptions become a failed result instead of being rethrown, and the extra Deleted event
		/// is raised only when this method owns the transaction.
		/// </summary>
		public virtual SuccessFailResult<int> deleteAndCallLink(T pData, IDbTransaction pTran = null)
		{
			try
			{
				searchLink();
				string tCheckResult = callLinkDeleteCheck(pData, null);
				if (!string.IsNullOrEmpty(tCheckResult))
				{
					return SuccessFailResult<int>.createFailResult(tCheckResult);
				}
				if (pTran == null)
				{
					beginTran();
				}
				else
				{
					this.mTran = pTran;
				}
				callLinkDelete(pData, this.mTran);
				SuccessFailResult<int> tResult = deleteAndSubmit(pData, true);
				if (tResult.mResult != EMSuccessFail.fail)
				{
					if (pTran == null)
					{
						commitTran();
						//自動変更通知
						if (eAutoDataChanged != null)
						{
							eAutoDataChanged(this, new DADataAutoChangedEventArgs(DataRowState.Deleted));
						}
					}
				}
				else
				{
					if (pTran == null)
					{
						rollbackTran();
					}
				}
				return tResult;
			}
			catch (Exception e)
			{
				if (pTran == null)
				{
					rollbackTran();
				}

				return SuccessFailResult<int>.createFailResult(e);
			}
		}

        /// <summary>
        /// Three-way answer: Unknown when tracking is off or the entity has no _OriginalData, Yes
        /// when both values are null or equal, and No otherwise.
        /// </summary>
        protected YesNoResult checkEqualWithOriginal(T pData, PropertyInfo pProp, DBFieldAttribute pAttr) {
            if (this.mUseOriginalValue) {
                if (pData._OriginalData != null) {
                    object tValue = pProp.GetValue(pData, null);
                    object tValue1 = pProp.GetValue(pData._OriginalData, null);
                    if (tValue == null && tValue1 == null) {
                        return YesNoResult.mYes;
                    }
                    if (tValue != null && tValue1 != null) {
                        if (tValue.Equals(tValue1) || tValue == tValue1) {
                            return YesNoResult.mYes;
                        }
                    }
                    return YesNoResult.mNo;
                }
            }
            return YesNoResult.mUnknown;
        }
        /// <summary>
        /// Decides whether a field goes into a write. Names in mDefaultUpdateField and fields
        /// marked mNotCheckOriginalValue always pass. Otherwise an unchanged field (Yes) cancels, a
        /// changed one (No) is OK, and Unknown is converted by toOKCancelResult.
        /// </summary>
        protected OKCancelResult allowCreateParameter(T pData, PropertyInfo pProp, DBFieldAttribute pAttr)
		{
			if (mDefaultUpdateField != null && mDefaultUpdateField.Count > 0)
			{
				if (mDefaultUpdateField.Exists(x => StringComparer.OrdinalIgnoreCase.Equals(x, pProp.Name)))
				{
					return OKCancelResult.mOK;
				}
			}

            if (pAttr != null && pAttr.mNotCheckOriginalValue) {
                return OKCancelResult.mOK;
            }
            YesNoResult tResult = checkEqualWithOriginal(pData, pProp, pAttr);
            switch (tResult.mResult) {
                case EMYesNo.yes:
                    ///変更無ければ、挿入Skip
                    return OKCancelResult.mCancel;
                case EMYesNo.unknown:
                    return tResult.toOKCancelResult();
            }
            return OKCancelResult.mOK;
        }
        /// <summary>
        /// The Debug.Asserts fire only in debug builds; release builds fall through to the explicit
        /// checks, which return Unknown for bad input. A missing _OriginalData counts as No
        /// (changed) here, whereas checkEqualWithOriginal answers Unknown.
        /// </summary>
        protected YesNoResult checkEqualWithOriginalForCondition(T pData, PropertyInfo pProp) {
            System.Diagnostics.Debug.Assert(pData != null, "The data object cannot be null");
            System.Diagnostics.Debug.Assert(pProp != null, "The property cannot be null");
            System.Diagnostics.Debug.Assert(mUseOriginalValue, "checkEqualWithOriginalForCondition cannot do when mUseOriginalValue is false");
            System.Diagnostics.Debug.Assert(pData._OriginalData != null, "OriginalData of condition cannot be null");
            if (pData == null) {
                return YesNoResult.createUnknown("The data object cannot be null");
            }
            if (pProp == null) {
                return YesNoResult.createUnknown("The property cannot be null");
            }
            if (mUseOriginalValue == false) {
                return YesNoResult.createUnknown("checkEqualWithOriginalForCondition cannot do when mUseOriginalValue is false");
            }
            if (pData._OriginalData == null) {
                return YesNoResult.mNo;
            }
            object tValue = pProp.GetValue(pData, null);
            object tValue1 = pProp.GetValue(pData._OriginalData, null);
            if (tValue == null && tValue1 == null) {
                return YesNoResult.mYes;
            }
            if (tValue != null && tValue1 != null) {
                if (tValue.Equals(tValue1) || tValue == tValue1) {
                    return YesNoResult.mYes;
                }
            }
            return YesNoResult.mNo;
        }

        /// <summary>
        /// Builds one entity from the reader's current row. A first pass looks for a selected,
        /// non-null DBDataCreator column; its value is passed to getEmptyData, so an override can
        /// create a different entity for this row. A second pass copies each selected,
        /// subset-matching, non-null column into the entity, and into _OriginalData when tracking
        /// is on. The entity is stamped with the row index and the Unchanged state.
        /// </summary>
        internal T loadOneFromReader(IDataReader reader, int row)
        {
            var tData = this.getEmptyData();
            if (this.mUseOriginalValue)
            {
                tData._OriginalData = getEmptyData();
            }

            Type tEntity = typeof(T);
            PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
            if (tPropertyInfos == null || tPropertyInfos.Length == 0)
            {
                throw new Exception("The data type is incorrect. The value cannot be read from the database");
            }
            ///データクリエイターを決定
            object tDataCreaterType = null;
            foreach (PropertyInfo ite in tPropertyInfos)
            {
                if (ite.IsDefined(typeof(DBDataCreatorAttribute), true)
                    && ite.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (tDBFieldAttr != null)
                    {
                        var tFieldName = getFieldName(ite, tDBFieldAttr);
                        {
                            // hasSelectField keeps unselected columns from being read, because
                            // GetOrdinal throws IndexOutOfRangeException for names missing from
                            // the result set.
                            if (!mDBAgent.hasSelectField(tFieldName))
                            {
                                continue;
                            }
                        }
                        if (!reader.IsDBNull(reader.GetOrdinal(tFieldName)))
                        {
                            tDataCreaterType = reader.GetValue(reader.GetOrdinal(tFieldName));
                            break;
                        }
                    }
                }
            }
            if (tDataCreaterType != null)
            {
                // The entity made at the top is replaced here, so getEmptyData runs twice for such
                // rows.
                tData = getEmptyData(tDataCreaterType);
                if (this.mUseOriginalValue)
                {
                    tData._OriginalData = getEmptyData(tDataCreaterType);
                }
            }

            foreach (PropertyInfo ite in tPropertyInfos)
            {
                if (ite.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (tDBFieldAttr != null)
                    {
                        var tName = getFieldName(ite, tDBFieldAttr);
                        {
                            if (!mDBAgent.hasSelectField(tName))
                            {
                                continue;
                            }
                        }

                        if (this.compareSubsetNameIfHave(ite).isOK())
                        {
                            // DBNull columns are skipped, so the property keeps the value the new
                            // entity's constructor gave it.
                            if (!reader.IsDBNull(reader.GetOrdinal(tName)))
                            {
                                setValueInternal(tData, ite, reader, tName);
                            }
                        }

                    }
                }
            }//foreach
            // Loaded rows start Unchanged, so later updates send only fields changed after
            // loading.
            tData.mRowIndex = row;
            tData.mRowState = DataRowState.Unchanged;
            if (this.mUseOriginalValue)
            {
                tData._OriginalData.mRowIndex = row;
                tData._OriginalData.mRowState = DataRowState.Unchanged;
            }

            return tData;
        }
        /// <summary>
        /// With no subset (null or whitespace) every property passes. Otherwise a property needs a
        /// DBReadSubset whose name matches mSubsetName ignoring case under the current culture.
        /// </summary>
        protected OKCancelResult compareSubsetNameIfHave(PropertyInfo pProperty)
		{
			if (string.IsNullOrWhiteSpace(this.mSubsetName))
			{
				return OKCancelResult.mOK;
			}

			if (!pProperty.IsDefined(typeof(DBReadSubsetAttribute), true))
			{
				return OKCancelResult.mCancel;
			}

			Attribute[] tConditionAttrs = Attribute.GetCustomAttributes(pProperty, typeof(DBReadSubsetAttribute)) as Attribute[];
			foreach(var ite in tConditionAttrs)
			{
				DBReadSubsetAttribute tAttr = ite as DBReadSubsetAttribute;
				if (StringComparer.CurrentCultureIgnoreCase.Equals(tAttr.mSubsetName, mSubsetName))
				{
					return OKCancelResult.mOK;
				}
			}
			return OKCancelResult.mCancel;
		}

		/// <summary>
		/// Converts the raw reader value to the property's numeric or char type, because
		/// PropertyInfo.SetValue does not convert: a provider's long 5 becomes int 5 for an int
		/// property. Other types such as string, bool or DateTime are set as read. Convert throws
		/// OverflowException when a value does not fit, e.g. 300 into a byte. The same value also
		/// goes to _OriginalData when tracking is on.
		/// </summary>
		private void setValueInternal(T pData, PropertyInfo p, IDataReader reader, string pFieldName)
        {
            object tValue = reader.GetValue(reader.GetOrdinal(pFieldName));
            if (p.PropertyType == typeof(double) || p.PropertyType == typeof(double?))
            {
                tValue = Convert.ToDouble(tValue);
            }
            else if (p.PropertyType == typeof(float) || p.PropertyType == typeof(float?))
            {
                tValue = Convert.ToSingle(tValue);
            }
            else if (p.PropertyType == typeof(char) || p.PropertyType == typeof(char?))
            {
                tValue = Convert.ToChar(tValue);
            }
            else if (p.PropertyType == typeof(decimal) || p.PropertyType == typeof(decimal?))
            {
                tValue = Convert.ToDecimal(tValue);
            }
            else if (p.PropertyType == typeof(short) || p.PropertyType == typeof(short?))
            {
                tValue = Convert.ToInt16(tValue);
            }
            else if (p.PropertyType == typeof(int) || p.PropertyType == typeof(int?))
            {
                tValue = Convert.ToInt32(tValue);
            }
            else if (p.PropertyType == typeof(long) || p.PropertyType == typeof(long?))
            {
                tValue = Convert.ToInt64(tValue);
            }
            else if (p.PropertyType == typeof(ushort) || p.PropertyType == typeof(ushort?))
            {
                tValue = Convert.ToUInt16(tValue);
            }
            else if (p.PropertyType == typeof(uint) || p.PropertyType == typeof(uint?))
            {
                tValue = Convert.ToUInt32(tValue);
            }
            else if (p.PropertyType == typeof(byte) || p.PropertyType == typeof(byte?))
            {
                tValue = Convert.ToByte(tValue);
            }
            p.SetValue(pData, tValue, null);
            if (this.mUseOriginalValue)
            {
                p.SetValue(pData._OriginalData, tValue, null);
            }
        }
        /// <summary>
        /// Same column-name rule as getFieldRealName, without the failure case, for callers that
        /// already hold the attribute.
        /// </summary>
        private string getFieldName(PropertyInfo pPropertyInfo, DBFieldAttribute pAttr)
        {
            var tName = pAttr.mDBFiledName;
            if (string.IsNullOrEmpty(tName))
            {
                tName = pPropertyInfo.Name;
            }
            return tName;
        }
        
		/// <summary>
		/// Virtual factory for every entity this class creates. pCreaterType carries the
		/// DBDataCreator column value so an override can return a subtype per row; the base ignores
		/// it and calls new T().
		/// </summary>
		public virtual T getEmptyData(object pCreaterType = null)
		{
			return new T();
		}
		/// <summary>
		/// The subset name stays set after this call and affects later loads and updates.
		/// </summary>
		internal T loadOneFromReader(IDataReader reader, int row, string pSubsetName)
		{
			mSubsetName = pSubsetName;
			return loadOneFromReader(reader, row);
		}
		/// <summary>
		/// Registers every readable DBKey + DBField column with the agent's key-select list.
		/// </summary>
		internal void addKeySelect()
		{
			Type tEntity = typeof(T);
			PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
			if (tPropertyInfos == null || tPropertyInfos.Length == 0)
			{
				return;
			}
			foreach (PropertyInfo ite in tPropertyInfos)
			{
				if (ite.CanRead && ite.IsDefined(typeof(DBKeyAttribute), true)
					&& ite.IsDefined(typeof(DBFieldAttribute), true))
				{
					DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
					if (tDBFieldAttr != null)
					{
						var tName = getFieldName(ite, tDBFieldAttr);
						mDBAgent.addKeySelect(tName);
					}
				}

			}
		}

		/// <summary>
		/// Adds a single column: the first DBUnique property in GetProperties order whose group
		/// name matches pUniqueName ignoring case. Any readable DBUnique property without a setter
		/// throws, even one outside the requested group.
		/// </summary>
		internal void addUniqueSelect(string pUniqueName="")
        {
			Type tEntity = typeof(T);
			PropertyInfo[] tPropertyInfos = tEntity.GetProperties();
			if (tPropertyInfos == null || tPropertyInfos.Length == 0)
			{
				return;
			}
			foreach (PropertyInfo ite in tPropertyInfos)
			{
				if (ite.CanRead && ite.IsDefined(typeof(DBUniqueAttribute), true)
					&& ite.IsDefined(typeof(DBFieldAttribute), true))
				{
					if (!ite.CanWrite)
					{
						throw new DBProxyException("The db field [" + ite.Name + "] must be writable");
					}
					var tDBUnique = Attribute.GetCustomAttribute(ite, typeof(DBUniqueAttribute)) as DBUniqueAttribute;
					if(string.Compare(pUniqueName, tDBUnique.mUniqueName,true)!=0)
					{
						continue;
					}
					DBFieldAttribute tDBFieldAttr = Attribute.GetCustomAttribute(ite, typeof(DBFieldAttribute)) as DBFieldAttribute;
					if (tDBFieldAttr != null)
					{
						var tName = tDBFieldAttr.mDBFiledName;
						if (string.IsNullOrEmpty(tName))
						{
							tName = ite.Name;
						}
						mDBAgent.addSelect(tName);
						break;
					}
				}
			}
		}
		//others
		public SuccessFailResult<int> submit(T pEntity, string pSubsetName = "")
		{
			// Overwrites mSubsetName even with the empty default, so a plain submit(entity) clears
			// an earlier subset; the entity's own autoChangeRowState decides the operation.
			mSubsetName = pSubsetName;
			pEntity.autoChangeRowState();
			return submitInternal(pEntity, true);
		}
		public SuccessFailResult<int> submit()
		{
            // Submits the queued default list when it has items, otherwise the default entity;
            // reading mDefaultData creates an empty one if none exists.
            if (mDefaultList != null && mDefaultList.Count > 0)
            {
                return submit(mDefaultList);
            }
            else if (mDefaultData != null)
            {
                return submit(mDefaultData);
            }
            else return SuccessFailResult<int>.createDoNothing("No default data to submit");
		}
        #region submitAsync
        /// <summary>
        /// Leaves mSubsetName as it is, unlike the overload that takes pSubsetName; exceptions,
        /// including a null list, come back as failed results.
        /// </summary>
        public async Task<SuccessFailResult> submitAsync(List<T> pEntitys, bool disableTran = false)
        {
            try
            {
                pEntitys.ForEach(pEntity =>
                {
                    pEntity.autoChangeRowState();

                });
                return await submitInternalAsync(pEntitys, true, disableTran);
            }
            catch (Exception e)
            {
                return SuccessFailResult<int>.createFailResultAutoConcat("submitAsync exception", e);
            }
        }
        /// <summary>
        /// Stores pSubsetName for this batch and for later calls, then submits like the overload
        /// above.
        /// </summary>
        public async Task<SuccessFailResult<int>> submitAsync(List<T> pEntitys, string pSubsetName, bool disableTran = false)
        {
            try
            {
                mSubsetName = pSubsetName;
                pEntitys.ForEach(pEntity =>
                {
                    pEntity.autoChangeRowState();

                });
                return await submitInternalAsync(pEntitys, true, disableTran);
            }
            catch (Exception e)
            {
                return SuccessFailResult<int>.createFailResultAutoConcat("submitAsync exception", e);
            }
        }
        #endregion

        #region submitInternalAsync
        /// <summary>
        /// Async twin of the list submitInternal with the same statement building, batching and
        /// event rules. Errors while building statements are returned as a fail instead of thrown,
        /// and entity states are committed only when the execute result is true.
        /// </summary>
        internal async Task<SuccessFailResult> submitInternalAsync(List<T> pEntitys, bool pRaiseEvent, bool disableTran = false)
		{
			if (mIsDBView)
			{
				SuccessFailResult<int>.createDoNothingResult("View object is not support");
			}
			bool hasSql = false;
			bool newThread = false;
			EntityBase tEntity = null;
			int tCount = 0;

			DataRowState tOperationGroup = DataRowState.Unchanged;
			try
			{
				foreach (var ite in pEntitys)
				{
					if (ite == null)
					{
						SuccessFailResult<int>.createDoNothingResult("Entity object is not EntityBase subClass");
					}
					tEntity = (EntityBase)ite;
					mDBAgent.clearElement();
					switch (tEntity.mRowState)
					{
						case DataRowState.Added:
							if (mDisableInsert)
							{
								continue;
							}
							if (this.mDBAgent.mJoinParent)
							{
								///テーブル多数存在時

								SuccessFailResult tCreateInsertResult = createParameterFromDataForParentClass(ite, true);
								if (tCreateInsertResult.isTrue())
								{
									this.mDBAgent.addSqlString(mDBAgent.createInsert(true), newThread);
									hasSql = true;
									newThread = false;
									tCount++;
									tOperationGroup |= DataRowState.Added;
								}
								mDBAgent.clearElement();
								tCreateInsertResult = createParameterFromDataForSubClass(ite, true);
								if (tCreateInsertResult.isTrue())
								{
									this.mDBAgent.addSqlString(mDBAgent.createInsert(false), newThread);
									hasSql = true;
									newThread = false;
									tCount++;
									tOperationGroup |= DataRowState.Added;
								}
							}
							else
							{
								///テーブル一つだけの時

								SuccessFailResult tCreateInsertResult = createParameterFromData(ite, true);
								if (tCreateInsertResult.isTrue())
								{
									this.mDBAgent.addSqlString(mDBAgent.createInsert(false), newThread);
									hasSql = true;
									newThread = false;
									tCount++;
									tOperationGroup |= DataRowState.Added;
								}
							}
							break;
						case DataRowState.Deleted:
							if (mDisableDelete)
							{
								continue;
							}
							addKeyCondition(ite).throwIfFalse();
							this.mDBAgent.addSqlString(mDBAgent.createDelete(), newThread);
							if (this.mDBAgent.mJoinParent)
							{
								this.mDBAgent.addSqlString(mDBAgent.createDeleteSecondTable(), newThread);
							}
							hasSql = true;
							newThread = false;
							tCount++;
							tOperationGroup |= DataRowState.Deleted;
							break;
						case DataRowState.Modified:
							if (mDisableUpdate)
							{
								continue;
							}
							///テーブル多数存在時
							if (this.mDBAgent.mJoinParent)
							{
								SuccessFailResult tCreateInsertResult = createParameterFromDataForSubClass(ite, false);
								addKeyCondition(ite);
								if (tCreateInsertResult.isTrue())
								{
									var tUpdateSql = this.mDBAgent.createUpdate(false);
									if (tUpdateSql.isFalseOrNothing())
									{
										continue;
									}
									this.mDBAgent.addSqlString(tUpdateSql.mValue, newThread);
									hasSql = true;
									newThread = false;
									tCount++;
									tOperationGroup |= DataRowState.Modified;
								}
								///テーブル多数存在時

								mDBAgent.clearElement();
								tCreateInsertResult = createParameterFromDataForParentClass(ite, false);
								addKeyCondition(ite);
								if (tCreateInsertResult.isTrue())
								{
									var tUpdateSql = this.mDBAgent.createUpdate(true);
									if (tUpdateSql.isFalseOrNothing())
									{
										continue;
									}
									this.mDBAgent.addSqlString(tUpdateSql.mValue, newThread);
									hasSql = true;
									newThread = false;
									tCount++;
									tOperationGroup |= DataRowState.Modified;
								}
							}
							else
							{
								///テーブル一つだけの時
								addKeyCondition(ite);
								SuccessFailResult tCreateInsertResult = createParameterFromData(ite, false);
								if (tCreateInsertResult.isTrue())
								{
									var tUpdateSql = this.mDBAgent.createUpdate(false);
									if (tUpdateSql.isFalseOrNothing())
									{
										continue;
									}
									this.mDBAgent.addSqlString(tUpdateSql.mValue, newThread);
									hasSql = true;
									newThread = false;
									tCount++;
									tOperationGroup |= DataRowState.Modified;
								}
							}

							break;
						default:
							break;
					}
					if (tCount > 1000)
					{
						newThread = true;
						tCount = 0;
					}
				}
			}
			catch (Exception e)
			{
				return SuccessFailResult.createExceptionFail("submitInternalAsync-createSqlString", e);
			}

			if (hasSql)
			{
				if (mVirtualDebugMode)
				{
					mDBAgent.affectedRecord = tCount;
				}
				else
				{
					try
					{
						// A false execute result returns a fail without committing or removing
						// entities, so callers can still roll them back.
						var tExecuteResult = await mDBAgent.executeMySqlListAsync(true, disableTran);
						//成功した場合だけ
						if (tExecuteResult.isTrue())
						{
							pEntitys.RemoveAll(p => deleteConfirm(p));
							pEntitys.ForEach(p => commitStateChanged(p));
						}
						else
						{
							return SuccessFailResult.createFail("submitInternalAsync execute failed");
						}
					}
					catch (Exception e)
					{
						return SuccessFailResult.createExceptionFail(e);
					}
				}
			}
			if (pRaiseEvent)
			{
				///自動変更通知
				if (eAutoDataChanged != null)
				{
					eAutoDataChanged(this, new DADataAutoChangedEventArgs(tOperationGroup));
				}
			}
			return SuccessFailResult<int>.createSuccessResult(mDBAgent.affectedRecord);
		}

		#endregion
		///<summary>
		///Delete Judgment
		///</summary>
		///<param name="pData">Data to be judged</param>
		private bool deleteConfirm(T pData)
		{
			// Used by RemoveAll after a successful execute: true for Deleted entities, which then
			// leave the caller's list; a null item throws DBProxyException.
			if (pData == null)
			{
				throw new DBProxyException("This method supports only entity classes that are inherited from EntityBase");
			}
			EntityBase tEntity = (EntityBase)pData;
			if (tEntity.mRowState == DataRowState.Deleted)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// Events default to off here, and the inner list submit runs with disableTran false.
		/// </summary>
		public Task<SuccessFailResult> submitAsync(DBList<T> pEntitys, bool pRaiseEvent = false)
		{
			return submitInternalAsync(pEntitys, pRaiseEvent);
		}
		#region submitInternalAsync
		/// <summary>
		/// Same wrapper as the synchronous DBList submit: the combined state is read first, and
		/// after success the list is recycled and an event is raised here whatever pRaiseEvent
		/// says. The agent's affectedRecord is returned; exceptions become an exception fail.
		/// </summary>
		internal async Task<SuccessFailResult> submitInternalAsync(DBList<T> pEntitys, bool pRaiseEvent, bool disableTran = false)
		{
			try
			{
				var tList = pEntitys.getSubmitList();
				var tOperationGroup = pEntitys.getComprehensiveDataRowState();
				var tResult = await submitInternalAsync(tList, pRaiseEvent, disableTran);
				if (tResult.isTrue())
				{
					pEntitys.recycle();
					///自動変更通知
					if (eAutoDataChanged != null)
					{
						eAutoDataChanged(this, new DADataAutoChangedEventArgs(tOperationGroup));
					}
					return SuccessFailResult.createSuccess(this.mDBAgent.affectedRecord);
				}
				else
				{
					return tResult;
				}
			}
			catch (Exception e)
			{
				return SuccessFailResult.createExceptionFail("{70F8474B-DCEA-4E14-9FF5-0E25B0ACE86D}", "submitInternalAsync", e);
			}

		}
		#endregion
		/// <summary>
		/// Calls submitAsync(List, bool), which keeps the current mSubsetName. The entities are
		/// marked for insert before the debug-mode check and rolled back on a fail result.
		/// </summary>
		public virtual async Task<SuccessFailResult> insertAllAndSubmitAsync(List<T> pEntitys, bool disableTran = false)
		{
			if (this.mIsDBView)
			{
				throw new DBProxyException("The view class to like does not support this operation");
			}
			if (this.mDisableInsert)
			{
				throw new DBProxyException("To insert function is disabled");
			}
			pEntitys.ForEach(p => p.setInsertNotEvent(true));
			if (mVirtualDebugMode)
			{
				return SuccessFailResult.mSuccessResult;
			}
			var tResult = await submitAsync(pEntitys, disableTran);
			if (tResult.mResult == EMSuccessFail.fail)
			{
				pEntitys.ForEach(p => rollbackStateChanged(p));
			}
			return tResult;
		}

		/// <summary>
		/// The debug-mode check comes before the entities are marked for update. submitAsync(list,
		/// "") also clears mSubsetName for later calls.
		/// </summary>
		public virtual async Task<SuccessFailResult> updateAllAndSubmitAsync(List<T> pEntitys)
		{
			if (this.mIsDBView)
			{
				throw new DBProxyException("The object of the view class does not support this operation");
			}
			if (this.mDisableUpdate)
			{
				throw new DBProxyException("The object insertion function is disabled");
			}
			if (mVirtualDebugMode)
			{
				return SuccessFailResult.mSuccessResult;
			}
			pEntitys.ForEach(p => p.setUpdateNotEvent(false));
			var tResult = await submitAsync(pEntitys, "");
			if (tResult.mResult == EMSuccessFail.fail)
			{
				pEntitys.ForEach(p => rollbackStateChanged(p));
			}
			return tResult;
		}

		public Task<SuccessFailResult> deleListAndSubmitAsync(List<T> pEntitys, bool pRaiseEvent = true)
		{
			return deleListAndSubmitInternalAsync(pEntitys, pRaiseEvent);
		}
		/// <summary>
		/// Marks every entity Deleted and runs the async list submit directly, skipping
		/// autoChangeRowState; a false result rolls each entity back, and exceptions become a
		/// failed result.
		/// </summary>
		internal async Task<SuccessFailResult> deleListAndSubmitInternalAsync(List<T> pEntitys, bool pRaiseEvent)
		{
			if (this.mIsDBView)
			{
				throw new DBProxyException("The object of the view class does not support this operation");
			}
			if (this.mDisableDelete)
			{
				throw new DBProxyException("The object deletion function is disabled");
			}
			pEntitys.ForEach(p => p.setDeleteNotEvent());
			try
			{
				var tResult = await submitInternalAsync(pEntitys, pRaiseEvent);
				if (tResult.isFalse())
				{
					pEntitys.ForEach(p => rollbackStateChanged(p));
				}
				return tResult;
			}
			catch (Exception e)
			{
				return SuccessFailResult.createFailResultAutoConcat("deleteAllAndSubmit exception", e);
			}
		}



	}
}
