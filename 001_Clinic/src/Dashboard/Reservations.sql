SELECT C.Code_Consultant, C.FirstName, C.LastName, COUNT(*) AS Reservations, SUM(R.TotalPrice) AS TotalPrice
FROM C_Reservation R INNER JOIN C_Consultant C ON R.Code_Consultant = C.Code_Consultant
GROUP BY C.Code_Consultant, C.FirstName, C.LastName ORDER BY C.Code_Consultant
