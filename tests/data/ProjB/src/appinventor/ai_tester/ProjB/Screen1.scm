#|
$JSON
{"YaVersion":"71","Source":"Form","Properties":{"$Name":"Screen1","$Type":"Form","$Version":"10","Uuid":"0","Title":"Screen1","$Components":[{"$Name":"Button1","$Type":"Button","$Version":"5","Uuid":"404","Text":"Stop"}]}}
|#
