''' <summary>
''' Metric unit prefixes from largest to smallest, with None between Kilo and Milli.
''' </summary>
Friend Enum enPrefix
	Tera
	Giga
	Mega
	Kilo
	None
	Milli
	Mikro
	Nano
	Piko
	Femto
End Enum
