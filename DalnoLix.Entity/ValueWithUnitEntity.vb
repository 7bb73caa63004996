Imports Lorvinix.DBProxy.DBArmor
