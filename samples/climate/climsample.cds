# Crop pattern fractions (total 1.0) of the sample climate-station scenario
#>
#>  StateCU Crop Patterns (CDS) File
#>
#>  Header format (i5,1x,i4,5x,i5,1x,i4,a5,a5)
#>
#>  Record 1 format (i4,1x,a12,18x,f10.0,i10) - for each year/CULocation.
#>  Record 2 format (5x,a30,f10.3,f10.3) - for each crop for Record 1
#>
#>Yr  CULocation                   TotalArea   NCrop
#>-exb----------exxxxxxxxxxxxxxxxxxb--------eb--------e
#>     CropName                    Fraction    Acres
#>xxxb----------------------------eb--------eb--------e
      1990           1992       CYR
1990 3005                               1.000         4
     ALFALFA.TR21                       0.400     0.400
     CORN_GRAIN.TR21                    0.300     0.300
     GRASS_PASTURE.TR21                 0.100     0.100
     SPRING_GRAIN.TR21                  0.200     0.200
1990 3553                               1.000         3
     ALFALFA.TR21                       0.350     0.350
     CORN_GRAIN.TR21                    0.450     0.450
     SPRING_GRAIN.TR21                  0.200     0.200
1990 5116                               1.000         3
     ALFALFA.TR21                       0.500     0.500
     CORN_GRAIN.TR21                    0.300     0.300
     GRASS_PASTURE.TR21                 0.200     0.200
1990 FLD001                             1.000         2
     ALFALFA.TR21                       0.600     0.600
     CORN_GRAIN.TR21                    0.400     0.400
1991 3005                               1.000         4
     ALFALFA.TR21                       0.400     0.400
     CORN_GRAIN.TR21                    0.300     0.300
     GRASS_PASTURE.TR21                 0.100     0.100
     SPRING_GRAIN.TR21                  0.200     0.200
1991 3553                               1.000         3
     ALFALFA.TR21                       0.350     0.350
     CORN_GRAIN.TR21                    0.450     0.450
     SPRING_GRAIN.TR21                  0.200     0.200
1991 5116                               1.000         3
     ALFALFA.TR21                       0.500     0.500
     CORN_GRAIN.TR21                    0.300     0.300
     GRASS_PASTURE.TR21                 0.200     0.200
1991 FLD001                             1.000         2
     ALFALFA.TR21                       0.600     0.600
     CORN_GRAIN.TR21                    0.400     0.400
1992 3005                               1.000         4
     ALFALFA.TR21                       0.400     0.400
     CORN_GRAIN.TR21                    0.300     0.300
     GRASS_PASTURE.TR21                 0.100     0.100
     SPRING_GRAIN.TR21                  0.200     0.200
1992 3553                               1.000         3
     ALFALFA.TR21                       0.350     0.350
     CORN_GRAIN.TR21                    0.450     0.450
     SPRING_GRAIN.TR21                  0.200     0.200
1992 5116                               1.000         3
     ALFALFA.TR21                       0.500     0.500
     CORN_GRAIN.TR21                    0.300     0.300
     GRASS_PASTURE.TR21                 0.200     0.200
1992 FLD001                             1.000         2
     ALFALFA.TR21                       0.600     0.600
     CORN_GRAIN.TR21                    0.400     0.400
