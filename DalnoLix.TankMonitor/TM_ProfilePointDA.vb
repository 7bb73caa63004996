Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports System.Data.SqlClient
Imports DalnoLix.Entity
