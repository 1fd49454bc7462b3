# Crop acreage by structure of the sample structure scenario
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
1990 0300905                         1450.000         4
     ALFALFA.ASCEPM                     0.450   652.000
     CORN_GRAIN.ASCEPM                  0.300   435.000
     GRASS_PASTURE.ASCEPM               0.100   145.000
     SPRING_GRAIN.ASCEPM                0.150   218.000
1990 0301011                          820.000         3
     ALFALFA.ASCEPM                     0.350   287.000
     CORN_GRAIN.ASCEPM                  0.400   328.000
     SPRING_GRAIN.ASCEPM                0.250   205.000
1990 0301302                         2310.000         4
     ALFALFA.ASCEPM                     0.300   693.000
     CORN_GRAIN.ASCEPM                  0.450  1040.000
     GRASS_PASTURE.ASCEPM               0.100   231.000
     SPRING_GRAIN.ASCEPM                0.150   346.000
1990 0305004                          380.000         2
     ALFALFA.ASCEPM                     0.400   152.000
     CORN_GRAIN.ASCEPM                  0.600   228.000
1991 0300905                         1480.000         4
     ALFALFA.ASCEPM                     0.450   666.000
     CORN_GRAIN.ASCEPM                  0.300   444.000
     GRASS_PASTURE.ASCEPM               0.100   148.000
     SPRING_GRAIN.ASCEPM                0.150   222.000
1991 0301011                          810.000         3
     ALFALFA.ASCEPM                     0.351   284.000
     CORN_GRAIN.ASCEPM                  0.400   324.000
     SPRING_GRAIN.ASCEPM                0.249   202.000
1991 0301302                         2290.000         4
     ALFALFA.ASCEPM                     0.300   687.000
     CORN_GRAIN.ASCEPM                  0.450  1030.000
     GRASS_PASTURE.ASCEPM               0.100   229.000
     SPRING_GRAIN.ASCEPM                0.150   344.000
1991 0305004                          385.000         2
     ALFALFA.ASCEPM                     0.400   154.000
     CORN_GRAIN.ASCEPM                  0.600   231.000
1992 0300905                         1465.000         4
     ALFALFA.ASCEPM                     0.450   659.000
     CORN_GRAIN.ASCEPM                  0.300   440.000
     GRASS_PASTURE.ASCEPM               0.100   146.000
     SPRING_GRAIN.ASCEPM                0.150   220.000
1992 0301011                          835.000         3
     ALFALFA.ASCEPM                     0.350   292.000
     CORN_GRAIN.ASCEPM                  0.400   334.000
     SPRING_GRAIN.ASCEPM                0.250   209.000
1992 0301302                         2335.000         4
     ALFALFA.ASCEPM                     0.300   700.000
     CORN_GRAIN.ASCEPM                  0.450  1051.000
     GRASS_PASTURE.ASCEPM               0.100   234.000
     SPRING_GRAIN.ASCEPM                0.150   350.000
1992 0305004                          390.000         2
     ALFALFA.ASCEPM                     0.400   156.000
     CORN_GRAIN.ASCEPM                  0.600   234.000
