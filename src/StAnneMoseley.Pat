; Pattern of the Ste-Anne Moseley sample-set.
[required01]
PackageID=10
Name=St. Anne's Moseley
ShortName=Moseley
SupplierID=1
SupplierName=Sample-set supplier
MinimumVersion=1.0.0

[rank01]
rankNumber=1
rankName=Open Diapason 8
color=DarkBlue
sampleSet=000010
sampleFolder=OpenDiapason8
volume36=-6
volume96=-6

[rank02]
rankNumber=2
rankName=Stopped Diapason 8
color=DarkGreen
sampleSet=000010
sampleFolder=StoppedDiapason8
volume36=-4
volume96=-6

[rank03]
rankNumber=3
rankName=Principal 4
color=DarkBlue
sampleSet=000010
sampleFolder=Principal4
volume36=-8
volume96=-8

[rank04]
rankNumber=4
rankName=Bourdon 16
color=DarkGreen
sampleSet=000010
sampleFolder=Bourdon16
volume36=-3
volume96=-5
