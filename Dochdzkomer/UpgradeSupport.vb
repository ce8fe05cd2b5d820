Option Strict Off
Option Explicit On
Module UpgradeSupport
	' The one DAO engine of the program; the code reaches it as DAODBEngine_definst and as UpgradeSupport.DAODBEngine_definst.
	Public DAODBEngine_definst As New DAO.DBEngine
End Module
