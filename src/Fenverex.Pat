; Default pattern: the ranks of the default sample-set package.
[required01]
PackageID=1154
Name=Default sample-set
ShortName=Default
SupplierID=1154
SupplierName=Sample-set supplier
MinimumVersion=1.0.0

[rank01]
rankNumber=1
rankName=Bourdon 16
color=DarkGreen
sampleSet=001154
sampleFolder=Bourdon16
volume36=-4
volume96=-8
pitch36=0
pitch96=0
tremulantAmp=10

[rank02]
rankNumber=2
rankName=Montre 8
color=DarkBlue
sampleSet=001154
sampleFolder=Montre8
releaseFolder=Montre8\release
volume36=-6
volume96=-6

[rank03]
rankNumber=3
rankName=Flute 4
color=DarkGreen
sampleSet=001154
sampleFolder=Flute4
mediumReleaseFolder=Flute4\release-medium
mediumDuration=400
volume36=-8
volume96=-10
pitch36=5
pitch96=-5

[rank04]
rankNumber=4
rankName=Doublette 2
color=Navy
sampleSet=001154
sampleFolder=Doublette2
volume36=-10
volume96=-12

[rank05]
rankNumber=5
rankName=Trompette 8
color=DarkRed
sampleSet=001154
sampleFolder=Trompette8
shortReleaseFolder=Trompette8\release-short
shortDuration=150
volume36=-5
volume96=-7
tremulantAmp=20

[rank06]
rankNumber=6
rankName=Carillon
color=Purple
sampleSet=001154
sampleFolder=Carillon
percussif=True
volume36=-12
volume96=-12
