SELECT Type_Sanad, COUNT(*) AS Count_Sanad, SUM(Bed) AS Bed, SUM(Bes) AS Bes FROM ACC_Report GROUP BY Type_Sanad ORDER BY Type_Sanad
