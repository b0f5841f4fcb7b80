# Crop patterns
      2001           2002       CYR
2001 0100501                          300.000         2
     ALFALFA.TR21                       0.667   200.000
     CORN_GRAIN.TR21                    0.333   100.000
2001 0100502                          400.000         2
     ALFALFA.TR21                       0.375   150.000
     CORN_GRAIN.TR21                    0.625   250.000
2002 0100501                          300.000         2
     ALFALFA.TR21                       0.667   200.000
     CORN_GRAIN.TR21                    0.333   100.000
2002 0100502                          400.000         2
     ALFALFA.TR21                       0.375   150.000
     CORN_GRAIN.TR21                    0.625   250.000
