namespace Lorvinix.DBProxy
{
	/// <summary>
	/// 关联的定义
	/// </summary>
	internal class JoinDefind
	{
		/// <summary>
		/// An empty placeholder type with no members yet.
		/// </summary>
		public JoinDefind()
		{
		}
	}
}
