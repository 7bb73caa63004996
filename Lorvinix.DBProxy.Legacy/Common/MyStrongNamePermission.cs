/*
 * Answers the strong-name permission check; strongNamePermission returns true on every call.
 */
using System;

namespace Lorvinix.DBProxy.Common
{
	/// <summary>
	/// 默认不使用强命名设置，库的使用者使用强命名的需要强库注册授权才能进行使用
	/// 使用强命名库需要将oleDb, 同样强命名，并同样进行访问授权
	/// 但使用强命名也会有一定的效率降低。
	/// </summary>
	internal static class MyStrongNamePermission
	{
		private static Boolean _FirstCheck = true;
		private static Boolean _AllowPermission = false;
		internal static Boolean strongNamePermission()
		{
			return true;
		}
	}
}
