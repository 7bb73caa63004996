// The newer files (RedundancyHandler, RemotingConnection, RemotingServer) name the status and packet
// type enums EMRemotingStatus and EMRemotingPacketType: the same enums as EnumRemotingStatus and
// EnumRemotingPacketType.
global using EMRemotingStatus = Lorvinix.Remoting.EnumRemotingStatus;
global using EMRemotingPacketType = Lorvinix.Remoting.EnumRemotingPacketType;
