using Lorvinix.DBProxy.Common;
using Lorvinix.DBProxy.DBArmor;

namespace Lorvinix.DBProxy.DBArmor
{
}
