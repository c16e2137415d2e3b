' Holds one LoadcapCore.Preassuredistribution instance that code in this assembly shares.
Option Strict Off
Option Explicit On
Module DistributionHolder
	Friend Distribution As New LoadcapCore.Preassuredistribution
End Module
