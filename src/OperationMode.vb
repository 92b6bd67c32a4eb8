' Defines four integer operation modes; Both (3) equals Primary Or Secondary (1 Or 2).
Namespace Calleza

	Public Enum OperationMode As Integer
		None = 0
		Primary = 1
		Secondary = 2
		Both = 3
	End Enum

End Namespace
