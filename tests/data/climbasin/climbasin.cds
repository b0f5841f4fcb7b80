      2001           2002       CYR
2001 STATION1                         100.000         1
     ALFALFA.TR21                       1.000   100.000
2002 STATION1                         100.000         1
     ALFALFA.TR21                       1.000   100.000
