/*
 * Holds the bookkeeping shared by entities: a global id, a row state that submit reads to choose
 * insert, update or delete, and audit fields. mUpdateTime and mLastTime read and write the same
 * _lastTime field, so setting one changes both.
 */
using System;
using System.Data;

namespace Lorvinix.DBProxy.DBFacade
{
	public class EntityBase
	{
		public System.Guid mGID
		{
			get{return _gid;}
			set{_gid=value;}
		}
		public int mRowIndex
		{
			get;
			set;
		}
		public System.Data.DataRowState mRowState
		{
			get{return _rowState;}
			set{_rowState=value;}
		}
		public string mRemark
		{
			get;
			set;
		}
		public System.DateTime mUpdateTime
		{
			get{return _lastTime;}
			set{_lastTime=value;}
		}
		public string mLastUser
		{
			get;
			set;
		}
		public System.DateTime mLastTime
		{
			get{return _lastTime;}
			set{_lastTime=value;}
		}
		private System.Data.DataRowState _rowState=System.Data.DataRowState.Unchanged;
		private System.DateTime _lastTime= System.DateTime.MinValue;
		private System.Guid _gid=System.Guid.Empty;
		
	}

}
